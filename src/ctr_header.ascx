<%@ Control Language="C#" AutoEventWireup="false" Inherits="GarveNo.ctr_header" %>
<header>
    <asp:Image ID="imgHead_LogoQvID" runat="server" AlternateText="NORTERIO Group" />
    <asp:Image ID="imgCorpID" runat="server" AlternateText="Corporativo" />
    <nav>
        <asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="~/index.aspx">Inicio</asp:HyperLink> |
        <asp:HyperLink ID="lnkSolctFligthID" runat="server" NavigateUrl="~/Servicios/Boleteria/solicitud_boleteria.aspx">Solicitar boleto</asp:HyperLink> |
        <asp:HyperLink ID="lnkListFlightID" runat="server" NavigateUrl="~/Servicios/Boleteria/listView_slctd.aspx">Solicitudes de boletos</asp:HyperLink> |
        <asp:HyperLink ID="linkSolctHtlID" runat="server" NavigateUrl="~/Servicios/Hoteles/solicitud_reserva.aspx">Solicitar hotel</asp:HyperLink> |
        <asp:HyperLink ID="linkListHtlID" runat="server" NavigateUrl="~/Servicios/Hoteles/reserva_list_view.aspx">Solicitudes de hotel</asp:HyperLink> |
        <asp:HyperLink ID="HyperLink2" runat="server" NavigateUrl="~/solicitud.aspx">Solicitud combinada</asp:HyperLink> |
        <asp:HyperLink ID="HyperLink3" runat="server" NavigateUrl="~/Solicitud_2.aspx">Pasajeros</asp:HyperLink>
    </nav>
    <p>Usuario: <a id="lnk_headUserNameID" runat="server" href="#"></a> | <a id="lnkSalirID" runat="server">Salir</a></p>
</header>
<hr />
