<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.test1" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Búsqueda de aeropuertos</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <p><label>Aeropuerto (ciudad) <asp:TextBox ID="txtSearch" runat="server" ClientIDMode="Static" list="lstAeropuertos" autocomplete="off" oninput="buscarAeropuerto(this)" /></label>
            <asp:HiddenField ID="hfCustomerId" runat="server" ClientIDMode="Static" />
            <asp:Button ID="Button1" runat="server" Text="Enviar" OnClick="Button1_Click" /></p>
        <datalist id="lstAeropuertos"></datalist>
    </form>
    <script>
        // Lists the airports of the typed city through the page method GetAeropuertos; the chosen
        // "name-id" puts its id into hfCustomerId.
        function buscarAeropuerto(txt) {
            var x = new XMLHttpRequest();
            x.open('POST', 'test1.aspx/GetAeropuertos');
            x.setRequestHeader('Content-Type', 'application/json; charset=utf-8');
            x.onload = function () {
                var lista = document.getElementById('lstAeropuertos'), d = JSON.parse(x.responseText).d;
                lista.innerHTML = '';
                d.forEach(function (a) { var o = document.createElement('option'); o.value = a; lista.appendChild(o); });
                document.getElementById('hfCustomerId').value = d.indexOf(txt.value) >= 0 ? txt.value.substring(txt.value.lastIndexOf('-') + 1) : '';
            };
            x.send(JSON.stringify({ prefix: txt.value }));
        }
    </script>
</body>
</html>
