<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.solicitud_detalle" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Detalle de solicitud de boletos</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <img id="img_corpLogoID" runat="server" alt="Logo" />
        <h2>Detalle de la solicitud - <span id="lbl_corpNameID" runat="server"></span></h2>
        <p>Solicitante: <a id="lnk_solicitanteCorpID" runat="server" href="#"></a> <span id="lbl_corpSlctntID" runat="server"></span>
           | Aprobador: <a id="lnk_corpAprobID" runat="server" href="#"></a> | <a id="A1" runat="server" href="listView_slctd.aspx">Volver al listado</a></p>
        <table>
            <tr><th>Tipo</th><td><span id="lblTipoID" runat="server"></span></td></tr>
            <tr><th>Aerolínea</th><td><span id="lblLaID" runat="server"></span></td></tr>
            <tr><th>Clase</th><td><span id="lblClaseID" runat="server"></span></td></tr>
            <tr><th>Motivo</th><td><span id="lblMotivoID" runat="server"></span></td></tr>
            <tr><th>Fecha de solicitud</th><td><span id="lblFecSolctID" runat="server"></span></td></tr>
            <tr><th>Estatus</th><td><span id="lblEstatusID" runat="server"></span></td></tr>
            <tr><th>N° de boleto</th><td><span id="lblNoTktID" runat="server"></span></td></tr>
            <tr><th>Localizador</th><td><span id="lbl_LocalizadorID" runat="server"></span></td></tr>
        </table>
        <div id="dv_idaFligthID" runat="server">
            <h3>Solo ida</h3>
            <p>Ruta: <span id="lblRuta_idaID" runat="server"></span> | Fecha: <span id="lblFec_idaID" runat="server"></span></p>
        </div>
        <div id="dv_idaVueltaFlightID" runat="server">
            <h3>Ida y vuelta</h3>
            <p>Ruta: <span id="lblRuta_idaVltID" runat="server"></span> | Ida: <span id="lblFecIda_idaVltID" runat="server"></span>
               | Regreso: <span id="lblFecVuelta_idaVltID" runat="server"></span></p>
        </div>
        <p>Observaciones: <span id="lblObservacionesID" runat="server"></span></p>
        <h3>Pasajeros</h3>
        <asp:PlaceHolder ID="plcHold_PaxID" runat="server" />
        <h3>Propuestas</h3>
        <p><a id="lnk_propuesta01ID" runat="server">Propuesta 1</a> | <a id="lnk_propuesta02ID" runat="server">Propuesta 2</a>
           | <a id="lnk_propuesta03ID" runat="server">Propuesta 3</a></p>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
