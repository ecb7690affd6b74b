<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.reserva_confirm" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Confirmación de solicitud de hospedaje</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <img id="img_corpLogoID" runat="server" alt="Logo" />
        <h2>Solicitud registrada - <span id="lbl_corpNameID" runat="server"></span></h2>
        <p>Solicitante: <span id="lbl_corpSlctntID" runat="server"></span></p>
        <table>
            <tr><th>Tipo</th><td><span id="lblTipoID" runat="server"></span></td></tr>
            <tr><th>Ciudad</th><td><span id="lblCiudadID" runat="server"></span></td></tr>
            <tr><th>Hotel</th><td><span id="lblHotelID" runat="server"></span></td></tr>
            <tr><th>Fecha de solicitud</th><td><span id="lblFecSlctID" runat="server"></span></td></tr>
            <tr><th>Check-in</th><td><span id="lblChkInID" runat="server"></span></td></tr>
            <tr><th>Check-out</th><td><span id="lblChkOutID" runat="server"></span></td></tr>
            <tr><th>Huéspedes</th><td><span id="lblCantHspdsID" runat="server"></span></td></tr>
        </table>
        <h3>Huéspedes</h3>
        <asp:PlaceHolder ID="plhHpdsID" runat="server" />
        <h3>Adicionales</h3>
        <ul><asp:PlaceHolder ID="plhAdicionalesID" runat="server" /></ul>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
