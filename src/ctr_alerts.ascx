<%@ Control Language="C#" AutoEventWireup="false" Inherits="GarveNo.ctrAlerts" %>
<div id="dv_alertErrorID" runat="server" class="alert alert-danger"></div>
<div id="dv_alertProcsID" runat="server" class="alert alert-success"></div>
