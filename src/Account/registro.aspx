<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.registro" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Registro de usuario</title></head>
<body>
    <form id="form1" runat="server">
        <h2>Registro de usuario</h2>
        <div id="dv_alertErrorID" runat="server" class="alert alert-danger"></div>
        <div id="dv_alertProcsID" runat="server" class="alert alert-success"></div>
        <p><label>Correo corporativo <input type="text" id="inpEmailID" runat="server" /></label></p>
        <p><label>Contraseña <input type="password" id="inpMstryID" runat="server" /></label></p>
        <p><label>Repita la contraseña <input type="password" id="inpMstryBID" runat="server" /></label></p>
        <p><button type="submit" id="btnRegistroID" runat="server">Registrarse</button></p>
        <p><a href="login.aspx">Iniciar sesión</a></p>
    </form>
</body>
</html>
