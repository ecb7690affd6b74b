<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.propuesta_detalle" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Propuesta de boletos</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <img id="img_corpLogoID" runat="server" alt="Logo" />
        <h2>Propuesta de boletos <span id="lbl_corpNameID" runat="server"></span></h2>
        <p>Solicitante: <a id="lnk_solicitanteCorpID" runat="server" href="#"></a> <span id="lbl_corpSlctntID" runat="server"></span>
           | Aprobador: <a id="lnk_corpAprobID" runat="server" href="#"></a> | <a id="A1" runat="server" href="listView_slctd.aspx">Volver al listado</a></p>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
