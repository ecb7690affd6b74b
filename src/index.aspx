<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.index" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Inicio</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <asp:UpdatePanel ID="UpdatePanel1" runat="server">
            <ContentTemplate>
                <asp:HiddenField ID="TabName" runat="server" />
                <ul>
                    <li id="liFlightID" runat="server"><a href="#dv_tabFlightID">Vuelos</a></li>
                    <li id="liHotelID" runat="server"><a href="#dv_tabHotelID">Hoteles</a></li>
                </ul>
                <div id="dv_tabFlightID" runat="server">
                    <h3>Vuelos</h3>
                    <asp:CheckBox ID="chkNcnalID" runat="server" Text="Nacional" AutoPostBack="true" />
                    <asp:CheckBox ID="chkIntrnalID" runat="server" Text="Internacional" AutoPostBack="true" />
                    <p>
                        <label><input type="radio" id="inpIdaID" name="tipoVuelo" runat="server" /> Solo ida</label>
                        <label><input type="radio" id="inpIdaVltaID" name="tipoVuelo" runat="server" /> Ida y vuelta</label>
                        <label><input type="radio" id="Radio3" name="tipoPasajero" runat="server" /> Empleado</label>
                        <label><input type="radio" id="Radio4" name="tipoPasajero" runat="server" /> Invitado</label>
                    </p>
                    <p><label>Origen <asp:DropDownList ID="lstCiudadOrigenID" runat="server" /></label>
                       <label>Destino <asp:DropDownList ID="lstCiudadDestinoID" runat="server" /></label></p>
                    <div id="dvFlIdaID" runat="server"><label>Fecha de ida (aaaa-mm-dd) <input type="text" id="date_vuelo" runat="server" /></label></div>
                    <div id="dvFlVueltaID" runat="server"><label>Fecha de vuelta (aaaa-mm-dd) <input type="text" id="date_vueloVueltaID" runat="server" /></label></div>
                    <p><label>Clase <asp:DropDownList ID="lstClaseID" runat="server" /></label>
                       <label>Aerolínea <asp:DropDownList ID="lstLaID" runat="server" /></label></p>
                    <h4>Pasajeros</h4>
                    <asp:GridView ID="grvPaxCorpID" runat="server" AutoGenerateColumns="false" OnRowDataBound="grvPaxCorpID_RowDataBound" OnRowCommand="grvPaxCorpID_RowCommand">
                        <Columns>
                            <asp:BoundField DataField="id" HeaderText="N°" />
                            <asp:BoundField DataField="name" HeaderText="Nombre" />
                            <asp:CheckBoxField DataField="chk" HeaderText="Viaja" />
                        </Columns>
                    </asp:GridView>
                    <h4>Adicionales</h4>
                    <div id="dvAdcAlmuerzoID" runat="server"><div id="Div1" runat="server"><label><input type="checkbox" id="chkAdcAlmzID" runat="server" /> Almuerzo</label></div></div>
                    <div id="dvAdcAlqVhclID" runat="server"><div id="Div2" runat="server"><label><input type="checkbox" id="chkAdcAlqVhclID" runat="server" /> Alquiler de vehículo</label></div></div>
                    <div id="dvAdcAstncID" runat="server"><div id="Div3" runat="server"><label><input type="checkbox" id="chkAdcAstncID" runat="server" /> Asistencia</label></div></div>
                    <div id="dvAdcBbdAlchID" runat="server"><div id="Div4" runat="server"><label><input type="checkbox" id="chkAdcBbdAlchID" runat="server" /> Bebidas alcohólicas</label></div></div>
                    <div id="dvAdcCenaID" runat="server"><div id="Div5" runat="server"><label><input type="checkbox" id="chkAdcCenaID" runat="server" /> Cena</label></div></div>
                    <div id="dvAdcDesynID" runat="server"><div id="Div6" runat="server"><label><input type="checkbox" id="chkAdcDsynoID" runat="server" /> Desayuno</label></div></div>
                    <div id="dvAdcHotelID" runat="server"><div id="Div7" runat="server"><label><input type="checkbox" id="chkAdcHotelID" runat="server" /> Hotel</label></div></div>
                    <div id="dvAdcLavndID" runat="server"><div id="Div8" runat="server"><label><input type="checkbox" id="chkAdcLvndID" runat="server" /> Lavandería</label></div></div>
                    <div id="dvAdcLlmdIntID" runat="server"><div id="Div9" runat="server"><label><input type="checkbox" id="chkAdcLlmInterID" runat="server" /> Llamadas internacionales</label></div></div>
                    <div id="dvAdcLlmdLocID" runat="server"><div id="Div10" runat="server"><label><input type="checkbox" id="chkAdcLlmLocID" runat="server" /> Llamadas locales</label></div></div>
                    <div id="dvAdcLlmdNacID" runat="server"><div id="Div11" runat="server"><label><input type="checkbox" id="chkAdcLlmNacID" runat="server" /> Llamadas nacionales</label></div></div>
                    <div id="dvAdcMiniBarID" runat="server"><div id="Div12" runat="server"><label><input type="checkbox" id="chkAdcMiniBarID" runat="server" /> Minibar</label></div></div>
                    <div id="dvAdcTrasladoID" runat="server"><div id="Div13" runat="server"><label><input type="checkbox" id="chkAdcTrasladoID" runat="server" /> Traslado</label></div></div>
                    <p><label>Observaciones <textarea id="txtObsvFlightID" runat="server"></textarea></label></p>
                    <button type="submit" id="btnSolctd_FlightID" runat="server">Solicitar vuelo</button>
                </div>
                <div id="dv_tabHotelID" runat="server">
                    <h3>Hoteles</h3>
                    <p><label>Ciudad nacional <asp:DropDownList ID="lstCiudadHtlID" runat="server" /></label>
                       <label>Ciudad internacional <asp:DropDownList ID="lstCiudadHtlIntID" runat="server" /></label></p>
                    <h4>Huéspedes</h4>
                    <asp:GridView ID="grvHuespedesID" runat="server" AutoGenerateColumns="false" OnRowDataBound="grvHuespedesID_RowDataBound" OnRowCommand="grvHuespedesID_RowCommand">
                        <Columns>
                            <asp:BoundField DataField="id" HeaderText="N°" />
                            <asp:BoundField DataField="name" HeaderText="Nombre" />
                            <asp:TemplateField HeaderText="Habitación">
                                <ItemTemplate><asp:DropDownList ID="lstTipoHbtID" runat="server" /></ItemTemplate>
                            </asp:TemplateField>
                        </Columns>
                    </asp:GridView>
                </div>
            </ContentTemplate>
        </asp:UpdatePanel>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
