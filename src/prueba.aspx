<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.prueba" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Pestañas</title></head>
<body>
    <form id="form1" runat="server">
        <asp:HiddenField ID="TabName" runat="server" ClientIDMode="Static" />
        <ul>
            <li><a href="#vuelos" onclick="document.getElementById('TabName').value = 'vuelos'">Vuelos</a></li>
            <li><a href="#hoteles" onclick="document.getElementById('TabName').value = 'hoteles'">Hoteles</a></li>
        </ul>
        <asp:Button ID="Button1" runat="server" Text="Enviar" />
    </form>
</body>
</html>
