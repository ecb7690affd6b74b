<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.listView_slctd" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Solicitudes de boletos</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <h2>Solicitudes de boletos (<span id="lbl_cantRegID" runat="server">0</span>)</h2>
        <asp:GridView ID="grvSlctdTktID" runat="server" AutoGenerateColumns="false" OnRowDataBound="grvSlctdTktID_RowDataBound" OnRowCommand="grvSlctdTktID_RowCommand">
            <Columns>
                <asp:BoundField DataField="id_Solicitud" HeaderText="N° Solicitud" />
                <asp:BoundField DataField="Fecha_Solicitud" HeaderText="Fecha" />
                <asp:BoundField DataField="Solicitante" HeaderText="Solicitante" />
                <asp:BoundField DataField="Origen" HeaderText="Origen" />
                <asp:BoundField DataField="Destino" HeaderText="Destino" />
                <asp:BoundField DataField="Fecha_Salida" HeaderText="Fecha de ida" DataFormatString="{0:yyyy-MM-dd}" />
                <asp:BoundField DataField="Estatus" HeaderText="Estatus" />
                <asp:ButtonField CommandName="Detalle_Rsva" Text="Detalle" />
            </Columns>
        </asp:GridView>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
