<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.login" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Iniciar sesión</title></head>
<body>
    <form id="form1" runat="server">
        <h2>Iniciar sesión</h2>
        <p><label>Correo electrónico <input type="text" id="inpEmailID" runat="server" /></label></p>
        <p><label>Contraseña <input type="password" id="inpmstryID" runat="server" /></label></p>
        <p><button type="submit" id="btnLoginID" runat="server">Entrar</button></p>
        <p><a href="registro.aspx">Registrarse</a> | <a href="lostpassword.aspx">¿Olvidó su contraseña?</a></p>
    </form>
</body>
</html>
