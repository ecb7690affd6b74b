<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.solicitud" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="footer" Src="~/ctr_footer.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Solicitud combinada</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <asp:ScriptManager ID="ScriptManager1" runat="server" />
        <asp:UpdatePanel ID="UpdatePanel1" runat="server">
            <ContentTemplate>
                <h3>Vuelo</h3>
                <p><asp:CheckBox ID="chkNacFligthID" runat="server" Text="Nacional" />
                   <asp:CheckBox ID="chkInterFligthID" runat="server" Text="Internacional" /></p>
                <p><label>Origen <asp:DropDownList ID="lstCiudadOrigenID" runat="server" /></label>
                   <label>Destino <asp:DropDownList ID="lstCiudadDestinoID" runat="server" /></label>
                   <label>Pasajeros <input type="text" id="inpCantPaxID" runat="server" /></label></p>
                <p><label>Clase <asp:DropDownList ID="lstClaseID" runat="server" /></label>
                   <label>Aerolínea <asp:DropDownList ID="lstLaID" runat="server" /></label></p>
                <asp:GridView ID="grvPaxCorpID" runat="server" AutoGenerateColumns="false" OnRowDataBound="grvPaxCorpID_RowDataBound" OnRowCommand="grvPaxCorpID_RowCommand">
                    <Columns>
                        <asp:BoundField DataField="id" HeaderText="N°" />
                        <asp:BoundField DataField="name" HeaderText="Nombre" />
                        <asp:CheckBoxField DataField="chk" HeaderText="Viaja" />
                    </Columns>
                </asp:GridView>
                <h3>Hotel</h3>
                <p><label>Ciudad <asp:DropDownList ID="lstCiudadID" runat="server" /></label>
                   <label>Huéspedes <input type="text" id="inpCantHspdsID" runat="server" /></label></p>
                <h3>Vuelo y hotel</h3>
                <p><label>Origen <asp:DropDownList ID="lstOrigenFlHtlID" runat="server" /></label>
                   <label>Destino <asp:DropDownList ID="lstDstnoFlHtlID" runat="server" /></label>
                   <label>Ciudad del hotel <asp:DropDownList ID="lstCiudadDstnoFlHtlID" runat="server" /></label></p>
                <p><label>Check-in <input type="text" id="inpChkinFlHtlID" runat="server" /></label>
                   <label>Check-out <input type="text" id="inpChkOutFlHtlID" runat="server" /></label>
                   <label>Pasajeros <input type="text" id="Text1" runat="server" /></label></p>
                <p><label>Clase <asp:DropDownList ID="lstClaseFlHtlID" runat="server" /></label>
                   <label>Aerolínea <asp:DropDownList ID="lstLaFlHtlID" runat="server" /></label></p>
                <h3>Adicionales</h3>
                <asp:Panel ID="pnlLiAdicID" runat="server">
                    <div id="dvAdcAlmuerzoID" runat="server">Almuerzo</div>
                    <div id="dvAdcAlqVhclID" runat="server">Alquiler de vehículo</div>
                    <div id="dvAdcAstncID" runat="server">Asistencia</div>
                    <div id="dvAdcBbdAlchID" runat="server">Bebidas alcohólicas</div>
                    <div id="dvAdcCenaID" runat="server">Cena</div>
                    <div id="dvAdcDesynID" runat="server">Desayuno</div>
                    <div id="dvAdcHotelID" runat="server">Hotel</div>
                    <div id="dvAdcLavndID" runat="server">Lavandería</div>
                    <div id="dvAdcLlmdIntID" runat="server">Llamadas internacionales</div>
                    <div id="dvAdcLlmdLocID" runat="server">Llamadas locales</div>
                    <div id="dvAdcLlmdNacID" runat="server">Llamadas nacionales</div>
                    <div id="dvAdcMiniBarID" runat="server">Minibar</div>
                    <div id="dvAdcTrasladoID" runat="server">Traslado</div>
                </asp:Panel>
            </ContentTemplate>
        </asp:UpdatePanel>
        <uc:footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
