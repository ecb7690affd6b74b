<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.TEST" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="addPaxTkt" Src="~/ctr_addPaxTkt.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Prueba de pasajeros</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <uc:addPaxTkt ID="ctrAddPAxTktID" runat="server" />
        <p>
            <asp:CheckBox ID="chkAlqVhclID" runat="server" Text="Alquiler de vehículo" />
            <asp:CheckBox ID="chkAstncID" runat="server" Text="Asistencia" />
            <asp:CheckBox ID="chkHotelID" runat="server" Text="Hotel" />
            <asp:CheckBox ID="chkTrasladoID" runat="server" Text="Traslado" />
            <asp:CheckBox ID="chkTipoAlmtoID" runat="server" Text="Alimentación" />
        </p>
        <div id="dv_ModalID" runat="server" class="modal">
            <div id="dv_ModalShowID" runat="server" class="modal-dialog">
                <h4 id="lbl_titulo" runat="server">Pasajeros</h4>
                <div id="dv_contentID" runat="server">
                    <asp:GridView ID="grvPaxCorpID" runat="server" AutoGenerateColumns="false" OnRowDataBound="grvPaxCorpID_RowDataBound" OnRowCommand="grvPaxCorpID_RowCommand">
                        <Columns>
                            <asp:BoundField DataField="id" HeaderText="N°" />
                            <asp:BoundField DataField="name" HeaderText="Nombre" />
                        </Columns>
                    </asp:GridView>
                </div>
                <button type="button" id="btn_modalConfID" runat="server">Confirmar</button>
                <button type="button" id="btn_modalCanclID" runat="server">Cancelar</button>
                <a id="lnk_cancelarID" runat="server" href="#">Cerrar</a>
            </div>
        </div>
    </form>
</body>
</html>
