<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.reserva_list_view" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Solicitudes de hospedaje</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <h2>Solicitudes de hospedaje (<span id="lbl_cantRegID" runat="server">0</span>)</h2>
        <asp:GridView ID="grvSlctdHtlID" runat="server" AutoGenerateColumns="false" OnRowDataBound="grvSlctdHtlID_RowDataBound" OnRowCommand="grvSlctdHtlID_RowCommand">
            <Columns>
                <asp:BoundField DataField="id_Solicitud" HeaderText="N° Solicitud" />
                <asp:BoundField DataField="Fecha_Solicitud" HeaderText="Fecha" />
                <asp:BoundField DataField="Solicitante" HeaderText="Solicitante" />
                <asp:BoundField DataField="Ciudad" HeaderText="Ciudad" />
                <asp:BoundField DataField="Hotel" HeaderText="Hotel" />
                <asp:BoundField DataField="CheckIn" HeaderText="Check-in" DataFormatString="{0:yyyy-MM-dd}" />
                <asp:BoundField DataField="CheckOut" HeaderText="Check-out" DataFormatString="{0:yyyy-MM-dd}" />
                <asp:BoundField DataField="Estatus" HeaderText="Estatus" />
                <asp:ButtonField CommandName="Detalle_Rsva" Text="Detalle" />
            </Columns>
        </asp:GridView>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
