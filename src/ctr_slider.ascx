<%@ Control Language="C#" AutoEventWireup="false" Inherits="GarveNo.ctr_slider" %>
<div class="slider">
    <p>Boletos aéreos, hoteles y servicios para viajes corporativos.</p>
</div>
