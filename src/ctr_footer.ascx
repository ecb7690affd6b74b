<%@ Control Language="C#" AutoEventWireup="false" Inherits="GarveNo.ctr_footer" %>
<hr />
<footer>
    <asp:Image ID="Image1" runat="server" AlternateText="NORTERIO Group" />
    <p>Sistema de Gestión de Servicios NORTERIO Group</p>
</footer>
