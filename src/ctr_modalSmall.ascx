<%@ Control Language="C#" AutoEventWireup="false" Inherits="GarveNo.ctr_Modal" %>
<div id="dv_ModalID" runat="server" visible="false" class="modal">
    <div id="dv_ModalShowID" runat="server" class="modal-dialog">
        <div id="dvErrorID" runat="server" class="alert alert-danger">Error</div>
        <div id="dvQuestionID" runat="server" class="alert">Pregunta</div>
        <div id="dvWarningID" runat="server" class="alert alert-warning">Advertencia</div>
        <div id="dvInfoID" runat="server" class="alert alert-info">Información</div>
        <div id="dvSuccessID" runat="server" class="alert alert-success">Éxito</div>
        <h4 id="lbl_titulo" runat="server"></h4>
        <div id="dv_contentID" runat="server"></div>
        <button type="button" id="btn_modalConfID" runat="server">Confirmar</button>
        <button type="button" id="btn_modalCanclID" runat="server">Cancelar</button>
        <a id="lnk_cancelarID" runat="server" href="#">Cerrar</a>
    </div>
</div>
