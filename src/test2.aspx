<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.test2" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Aeropuertos nacionales</title></head>
<body>
    <form id="form1" runat="server">
        <h2>Aeropuertos nacionales</h2>
        <p>Método de página: POST test2.aspx/GetCustomers con {"prefix": "..."}.</p>
    </form>
</body>
</html>
