<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.solicitud_confirm" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Confirmación de solicitud de boletos</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <img id="img_corpLogoID" runat="server" alt="Logo" />
        <h2>Solicitud registrada - <span id="lbl_corpNameID" runat="server"></span></h2>
        <p>Solicitante: <a id="lnk_solicitanteCorpID" runat="server" href="#"></a> <span id="lbl_corpSlctntID" runat="server"></span></p>
        <table>
            <tr><th>Tipo</th><td><span id="lblTipoID" runat="server"></span></td></tr>
            <tr><th>Origen</th><td><span id="lblOrigenID" runat="server"></span></td></tr>
            <tr><th>Destino</th><td><span id="lblDstnoID" runat="server"></span></td></tr>
            <tr><th>Clase</th><td><span id="lblClaseID" runat="server"></span></td></tr>
            <tr><th>Fecha de solicitud</th><td><span id="lblFecSlctID" runat="server"></span></td></tr>
            <tr><th>Fecha de ida</th><td><span id="lblFecIdaID" runat="server"></span></td></tr>
            <tr><th>Fecha de regreso</th><td><span id="lblFecVltaID" runat="server"></span></td></tr>
            <tr><th>Aerolínea</th><td><span id="lblLaID" runat="server"></span></td></tr>
            <tr><th>Motivo</th><td><span id="lblMotivoID" runat="server"></span></td></tr>
        </table>
        <h3>Pasajeros</h3>
        <asp:PlaceHolder ID="plhPaxID" runat="server" />
        <h3>Adicionales</h3>
        <ul><asp:PlaceHolder ID="plhAdicionalesID" runat="server" /></ul>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
