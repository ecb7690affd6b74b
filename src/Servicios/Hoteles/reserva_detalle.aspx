<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.reserva_detalle" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Detalle de solicitud de hospedaje</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <img id="img_corpLogoID" runat="server" alt="Logo" />
        <h2>Detalle de la solicitud - <span id="lbl_corpNameID" runat="server"></span></h2>
        <p>Solicitante: <a id="lnk_solicitanteCorpID" runat="server" href="#"></a> <span id="lbl_corpSlctntID" runat="server"></span>
           | Aprobador: <a id="lnk_corpAprobID" runat="server" href="#"></a> | <a id="A1" runat="server" href="reserva_list_view.aspx">Volver al listado</a></p>
        <table>
            <tr><th>Tipo</th><td><span id="lblTipoID" runat="server"></span></td></tr>
            <tr><th>Solicitante</th><td><span id="lblSolctntID" runat="server"></span></td></tr>
            <tr><th>Fecha de solicitud</th><td><span id="lblFecSolctID" runat="server"></span></td></tr>
            <tr><th>Estatus</th><td><span id="lblEstatusID" runat="server"></span></td></tr>
            <tr><th>Ciudad</th><td><span id="lblCiudadID" runat="server"></span></td></tr>
            <tr><th>Hotel</th><td><span id="lblHotelID" runat="server"></span></td></tr>
            <tr><th>Check-in</th><td><span id="lblCheckInID" runat="server"></span></td></tr>
            <tr><th>Check-out</th><td><span id="lblCheckOutID" runat="server"></span></td></tr>
            <tr><th>Huéspedes</th><td><span id="lblCantHuspdsID" runat="server"></span></td></tr>
        </table>
        <p>Observaciones: <span id="lblObservacionesID" runat="server"></span></p>
        <h3>Huéspedes</h3>
        <asp:PlaceHolder ID="plcHold_HuespedID" runat="server" />
        <h3>Propuestas</h3>
        <p><a id="lnk_propuesta01ID" runat="server">Propuesta 1</a> | <a id="lnk_propuesta02ID" runat="server">Propuesta 2</a>
           | <a id="lnk_propuesta03ID" runat="server">Propuesta 3</a></p>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
