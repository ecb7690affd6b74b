<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.lostpassword" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Recuperar contraseña</title></head>
<body>
    <form id="form1" runat="server">
        <h2>Recuperar contraseña</h2>
        <p><label>Correo electrónico <input type="text" id="inpEmailID" runat="server" /></label></p>
        <p><a href="login.aspx">Iniciar sesión</a></p>
    </form>
</body>
</html>
