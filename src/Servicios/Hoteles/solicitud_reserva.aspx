<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.solicitud_reserva" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Solicitud de hospedaje</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <h2>Solicitud de hospedaje</h2>
        <p>Solicitante: <a id="lnk_SolicitanteCorpID" runat="server" href="#"></a></p>
        <asp:UpdatePanel ID="UpdatePanel1" runat="server">
            <ContentTemplate>
                <asp:PlaceHolder ID="plhAlert" runat="server" />
                <p><asp:CheckBox ID="chkNcnalID" runat="server" Text="Nacional" AutoPostBack="true" />
                   <asp:CheckBox ID="chkIntrnalID" runat="server" Text="Internacional" AutoPostBack="true" /></p>
                <p><label>Ciudad <asp:DropDownList ID="lstCiudadxHotelID" runat="server" AutoPostBack="true" /></label>
                   <label>Hotel <asp:DropDownList ID="lstHotelxCiudadID" runat="server" /></label></p>
                <p><label>Check-in (aaaa-mm-dd) <input type="text" id="date_from" runat="server" /></label>
                   <label>Check-out (aaaa-mm-dd) <input type="text" id="date_to" runat="server" /></label></p>
                <asp:Panel ID="Panel1" runat="server">
                    <h3>Huéspedes</h3>
                    <asp:GridView ID="grvHuespedID" runat="server" AutoGenerateColumns="false" OnRowDataBound="grvHuespedID_RowDataBound"
                        OnRowDeleting="grvHuespedID_RowDeleting" OnRowCommand="grvHuespedID_RowCommand">
                        <Columns>
                            <asp:BoundField DataField="RowNumber" HeaderText="N°" />
                            <asp:TemplateField HeaderText="Huésped">
                                <ItemTemplate><asp:DropDownList ID="lstHuespedID" runat="server" AutoPostBack="true" OnSelectedIndexChanged="lstHuespedID_SelectedIndexChanged" /></ItemTemplate>
                            </asp:TemplateField>
                            <asp:TemplateField HeaderText="Correo">
                                <ItemTemplate><asp:TextBox ID="txtEmailPaxID" runat="server" /></ItemTemplate>
                            </asp:TemplateField>
                            <asp:TemplateField HeaderText="Código de empleado">
                                <ItemTemplate><asp:TextBox ID="txtCodEmpleadoID" runat="server" /></ItemTemplate>
                            </asp:TemplateField>
                            <asp:TemplateField HeaderText="Centro de costo">
                                <ItemTemplate><asp:TextBox ID="txtCcID" runat="server" /></ItemTemplate>
                            </asp:TemplateField>
                            <asp:TemplateField HeaderText="Habitación">
                                <ItemTemplate><asp:DropDownList ID="lstTipoHabtID" runat="server" /></ItemTemplate>
                            </asp:TemplateField>
                            <asp:TemplateField>
                                <ItemTemplate><asp:HiddenField ID="hdf_idClntID" runat="server" /></ItemTemplate>
                            </asp:TemplateField>
                            <asp:CommandField ShowDeleteButton="true" DeleteText="Eliminar" />
                        </Columns>
                    </asp:GridView>
                    <asp:Button ID="btnAdHuespedID" runat="server" Text="Agregar huésped" OnClick="btnAdHuespedID_Click" />
                </asp:Panel>
                <h3>Adicionales</h3>
                <p>
                    <label><input type="checkbox" id="chk_adc01ID" runat="server" /> <span id="lblchk01" runat="server"></span></label>
                    <label><input type="checkbox" id="chk_adc02ID" runat="server" /> <span id="lblchk02" runat="server"></span></label>
                    <label><input type="checkbox" id="chk_adc03ID" runat="server" /> <span id="lblchk03" runat="server"></span></label>
                    <label><input type="checkbox" id="chk_adc04ID" runat="server" /> <span id="lblchk04" runat="server"></span></label>
                    <label><input type="checkbox" id="chk_adc05ID" runat="server" /> <span id="lblchk05" runat="server"></span></label>
                    <label><input type="checkbox" id="chk_adc06ID" runat="server" /> <span id="lblchk06" runat="server"></span></label>
                </p>
                <p><label>Observaciones <textarea id="txtObservacionesID" runat="server"></textarea></label></p>
                <button type="submit" id="btnRegSlctdID" runat="server">Registrar solicitud</button>
            </ContentTemplate>
        </asp:UpdatePanel>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
