<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.propuesta_detalle1" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Propuesta de hospedaje</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <img id="img_corpLogoID" runat="server" alt="Logo" />
        <h2>Propuesta de hospedaje <span id="lbl_corpNameID" runat="server"></span></h2>
        <p>Solicitante: <a id="lnk_solicitanteCorpID" runat="server" href="#"></a> <span id="lbl_corpSlctntID" runat="server"></span>
           | Aprobador: <a id="lnk_corpAprobID" runat="server" href="#"></a> | <a id="A1" runat="server" href="reserva_list_view.aspx">Volver al listado</a></p>
        <table>
            <tr><th>Hotel</th><td><span id="lbl_vwClHotelID" runat="server"></span></td></tr>
            <tr><th>Ciudad</th><td><span id="lbl_vwClciudadHtlID" runat="server"></span></td></tr>
            <tr><th>Dirección</th><td><span id="lbl_vwCldireccionHtlID" runat="server"></span></td></tr>
            <tr><th>Corporativo</th><td><span id="lbl_vwClCorpID" runat="server"></span></td></tr>
            <tr><th>Check-in</th><td><span id="lbl_vwClChkInID" runat="server"></span></td></tr>
            <tr><th>Check-out</th><td><span id="lbl_vwClChkOutID" runat="server"></span></td></tr>
            <tr><th>Habitación</th><td><span id="lbl_vwCltipoHabt" runat="server"></span></td></tr>
            <tr><th>Tarifa</th><td><span id="lbl_vwClTarifaID" runat="server"></span> <span id="lbl_vwClMonedaID" runat="server"></span></td></tr>
            <tr><th>Observaciones</th><td><span id="lbl_vwClObservacionID" runat="server"></span></td></tr>
        </table>
        <h3>Huéspedes</h3>
        <asp:PlaceHolder ID="plhHpdsID" runat="server" />
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
