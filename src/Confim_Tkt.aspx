<%@ Page Language="C#" AutoEventWireup="false" Inherits="GarveNo.Confim_Tkt" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Confirmación de boleto</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <h2>Solicitud de boleto registrada</h2>
        <table>
            <tr><th>Fecha de solicitud</th><td><span id="lb_dtSolctdID" runat="server"></span></td></tr>
            <tr><th>Tipo</th><td><span id="lb_tipoTktID" runat="server"></span></td></tr>
            <tr><th>Origen</th><td><span id="lb_origenID" runat="server"></span></td></tr>
            <tr><th>Destino</th><td><span id="lb_destinoID" runat="server"></span></td></tr>
            <tr><th>Fecha de ida</th><td><span id="lb_dtIdaID" runat="server"></span></td></tr>
            <tr><th>Fecha de vuelta</th><td><span id="lb_dtVueltaID" runat="server"></span></td></tr>
            <tr><th>Clase</th><td><span id="lb_claseID" runat="server"></span></td></tr>
            <tr><th>Aerolínea</th><td><span id="lb_laID" runat="server"></span></td></tr>
        </table>
    </form>
</body>
</html>
