<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.solicitud1" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Solicitud de boletos</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <h2>Solicitud de boletos</h2>
        <p>Solicitante: <a id="lnk_SolicitanteCorpID" runat="server" href="#"></a></p>
        <asp:UpdatePanel ID="UpdatePanel1" runat="server">
            <ContentTemplate>
                <asp:PlaceHolder ID="plhAlert" runat="server" />
                <p><label>Tipo de vuelo
                    <asp:DropDownList ID="lstTipoID" runat="server" AutoPostBack="true">
                        <asp:ListItem Value="0" Text="Seleccione..." />
                        <asp:ListItem Value="1" Text="Nacional" />
                        <asp:ListItem Value="2" Text="Internacional" />
                        <asp:ListItem Value="3" Text="Multidestino" />
                    </asp:DropDownList></label></p>
                <p>
                    <label><input type="radio" id="inpIdaVltaNacID" name="tipoRuta" runat="server" /> Ida y vuelta</label>
                    <label><input type="radio" id="inpIdaNacID" name="tipoRuta" runat="server" /> Solo ida</label>
                </p>
                <p><label>Origen (ciudad) <input type="text" id="inpOrgnID" runat="server" list="lstAeropuertos" autocomplete="off" oninput="buscarAeropuerto(this, 'hfCdadOrgnID')" /></label>
                    <asp:HiddenField ID="hfCdadOrgnID" runat="server" ClientIDMode="Static" /></p>
                <p><label>Destino (ciudad) <input type="text" id="inpDstnoID" runat="server" list="lstAeropuertos" autocomplete="off" oninput="buscarAeropuerto(this, 'hfCdadDstnID')" /></label>
                    <asp:HiddenField ID="hfCdadDstnID" runat="server" ClientIDMode="Static" /></p>
                <datalist id="lstAeropuertos"></datalist>
                <p><label>Fecha de ida (aaaa-mm-dd) <input type="text" id="inpFecIdaNacID" runat="server" /></label></p>
                <div id="dv_fecVltaNacID" runat="server"><label>Fecha de regreso (aaaa-mm-dd) <input type="text" id="inpFecVltaNacID" runat="server" /></label></div>
                <asp:Panel ID="Panel1" runat="server">
                    <h3>Pasajeros</h3>
                    <asp:GridView ID="grvPaxID" runat="server" AutoGenerateColumns="false" OnRowDataBound="grvPaxID_RowDataBound"
                        OnRowDeleting="grvPaxID_RowDeleting" OnRowCommand="grvPaxID_RowCommand">
                        <Columns>
                            <asp:BoundField DataField="RowNumber" HeaderText="N°" />
                            <asp:TemplateField HeaderText="Pasajero">
                                <ItemTemplate><asp:DropDownList ID="lstPaxID" runat="server" AutoPostBack="true" OnSelectedIndexChanged="lstPaxID_SelectedIndexChanged" /></ItemTemplate>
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
                            <asp:TemplateField HeaderText="Asiento">
                                <ItemTemplate><asp:DropDownList ID="lstTipoAsntoID" runat="server" /></ItemTemplate>
                            </asp:TemplateField>
                            <asp:TemplateField>
                                <ItemTemplate><asp:HiddenField ID="hdf_idClntID" runat="server" /></ItemTemplate>
                            </asp:TemplateField>
                            <asp:CommandField ShowDeleteButton="true" DeleteText="Eliminar" />
                        </Columns>
                    </asp:GridView>
                    <asp:Button ID="btnAdPaxID" runat="server" Text="Agregar pasajero" OnClick="btnAdPaxID_Click" />
                </asp:Panel>
                <p><label>Clase <asp:DropDownList ID="lstClaseID" runat="server" /></label>
                   <label>Aerolínea <asp:DropDownList ID="lstLaID" runat="server" /></label>
                   <label>Motivo del viaje <asp:DropDownList ID="lstMotivoFlightID" runat="server" /></label></p>
                <h3>Adicionales</h3>
                <p>
                    <label><input type="checkbox" id="chk_adc01ID" runat="server" /> <span id="lblchk01" runat="server"></span></label>
                    <label><input type="checkbox" id="chk_adc02ID" runat="server" /> <span id="lblchk02" runat="server"></span></label>
                    <label><input type="checkbox" id="chk_adc03ID" runat="server" /> <span id="lblchk03" runat="server"></span></label>
                    <label><input type="checkbox" id="chk_adc05ID" runat="server" /> <span id="lblchk05" runat="server"></span></label>
                    <label><input type="checkbox" id="chk_adc06ID" runat="server" /> <span id="lblchk06" runat="server"></span></label>
                </p>
                <p><label>Observaciones <textarea id="txtObservID" runat="server"></textarea></label></p>
                <button type="submit" id="btnRegSlctdID" runat="server">Registrar solicitud</button>
            </ContentTemplate>
        </asp:UpdatePanel>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
    <script>
        // Lists the airports of the typed city through the page method GetAeropuertos; the chosen
        // "name-id" puts its id into the hidden field.
        function buscarAeropuerto(txt, hiddenId) {
            var x = new XMLHttpRequest();
            x.open('POST', 'solicitud_boleteria.aspx/GetAeropuertos');
            x.setRequestHeader('Content-Type', 'application/json; charset=utf-8');
            x.onload = function () {
                var lista = document.getElementById('lstAeropuertos'), d = JSON.parse(x.responseText).d;
                lista.innerHTML = '';
                d.forEach(function (a) { var o = document.createElement('option'); o.value = a; lista.appendChild(o); });
                document.getElementById(hiddenId).value = d.indexOf(txt.value) >= 0 ? txt.value.substring(txt.value.lastIndexOf('-') + 1) : '';
            };
            x.send(JSON.stringify({ prefix: txt.value }));
        }
    </script>
</body>
</html>
