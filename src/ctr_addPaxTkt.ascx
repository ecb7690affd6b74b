<%@ Control Language="C#" AutoEventWireup="false" Inherits="GarveNo.ctr_addPaxTkt" %>
<div id="dv_ModalID" runat="server" class="modal">
    <div id="dv_ModalShowID" runat="server" class="modal-dialog">
        <h4 id="lbl_titulo" runat="server">Agregar pasajeros</h4>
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
