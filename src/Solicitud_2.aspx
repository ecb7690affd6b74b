<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site1.Master" Inherits="GarveNo.Solicitud_2" Title="Solicitud" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Solicitud de vuelo</h2>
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
</asp:Content>
