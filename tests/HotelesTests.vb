Imports System.Text.RegularExpressions

''' <summary>Hotel requests: the request page, its confirmation, the list, the detail and the proposal.</summary>
Public Class HotelesTests
    Private Const Pagina As String = "Servicios/Hoteles/solicitud_reserva.aspx"

    ''' <summary>
    ''' The match is lazy and Singleline, so it takes one select from its opening tag to its first
    ''' closing tag across lines; it returns an empty string if the list is absent, and the options
    ''' stay as raw HTML.
    ''' </summary>
    Private Shared Function Opciones(web As WebSession, lista As String) As String
        Return Regex.Match(web.Html, "<select name=""" & lista & """.*?</select>", RegexOptions.Singleline).Value
    End Function

    ''' <summary>Requests Madrid's Hotel Gran Vía for two guests; returns the id from the confirmation's address.</summary>
    Private Shared Function Solicitar(web As WebSession) As Integer
        web.Get(Pagina)
        ' A Nothing value drops chkNcnalID from the form, the way an unticked box is not posted,
        ' so only the international box goes up.
        web.Post("chkIntrnalID", WebSession.Campos("chkIntrnalID", "on", "chkNcnalID", Nothing))
        ' Choosing the city posts back so the server fills the hotel list; the hotel value "6"
        ' sent later must be one of its options.
        web.Post("lstCiudadxHotelID", WebSession.Campos("lstCiudadxHotelID", "Madrid"))
        web.Post("grvHuespedID$ctl02$lstHuespedID", WebSession.Campos("grvHuespedID$ctl02$lstHuespedID", "2", "grvHuespedID$ctl02$lstTipoHabtID", "2"))
        web.Post("btnAdHuespedID", WebSession.Campos("btnAdHuespedID", "Agregar huésped"))
        ' The added row uses the ctl03 prefix because the first row is ctl02.
        web.Post("grvHuespedID$ctl03$lstHuespedID", WebSession.Campos("grvHuespedID$ctl03$lstHuespedID", "4", "grvHuespedID$ctl03$lstTipoHabtID", "3"))
        ' chk_adc05ID ticks one extra, and the observation text is checked again on the detail
        ' page.
        web.Post("btnRegSlctdID", WebSession.Campos("date_from", "2027-04-01", "date_to", "2027-04-05", "lstHotelxCiudadID", "6", "chk_adc05ID", "5", "txtObservacionesID", "Piso alto"))
        Assert.EndsWith("/reserva_confirm.aspx", web.Url.AbsolutePath)
        Return CInt(web.Url.Query.Replace("?is=", ""))
    End Function

    <Fact>
    Public Sub Cities_SwitchToInternationalAndListTheCitysHotels()
        Dim web As WebSession = WebSession.LoggedIn()
        web.Get(Pagina)
        Assert.Contains(">Hotel Tamanaco<", Opciones(web, "lstHotelxCiudadID"))
        web.Post("chkIntrnalID", WebSession.Campos("chkIntrnalID", "on", "chkNcnalID", Nothing))
        Assert.DoesNotContain("Tamanaco", Opciones(web, "lstHotelxCiudadID"))
        ' Opciones returns raw HTML, so the accented city name still carries its entity here.
        Assert.Contains(">Bogot&#225;<", Opciones(web, "lstCiudadxHotelID"))
        Assert.DoesNotContain(">Caracas<", Opciones(web, "lstCiudadxHotelID"))
        web.Post("lstCiudadxHotelID", WebSession.Campos("lstCiudadxHotelID", "Miami"))
        ' After the Miami postback, the hotel list holds only that city's hotels.
        Dim hoteles As String = Opciones(web, "lstHotelxCiudadID")
        Assert.Contains(">Hotel Bayfront<", hoteles)
        Assert.DoesNotContain("Tamanaco", hoteles)
    End Sub

    <Fact>
    Public Sub Request_IsStoredWithGuestsExtraAndMail()
        Dim web As WebSession = WebSession.LoggedIn()
        Dim id As Integer = Solicitar(web)
        Assert.Contains("Tipo Internacional Ciudad Madrid Hotel Hotel Gran Vía", web.Text)
        ' Check-in dates show as MM/dd/yyyy, so 2027-04-01 becomes "04/01/2027", unlike the flight
        ' pages' "01/3/2027".
        Assert.Contains("Check-in 04/01/2027 Check-out 04/05/2027 Huéspedes 2", web.Text)
        Assert.Contains("Huéspedes José Rodríguez jose.rodriguez@norterio.example Carlos López carlos.lopez@norterio.example Adicionales Desayuno", web.Text)
        Assert.Equal(1, WebSession.Correos("Registro de solicitud", "N° Solicitud: " & id & "<"))
    End Sub

    <Fact>
    Public Sub Request_ShowsEachValidationMessage()
        Dim web As WebSession = WebSession.LoggedIn()
        web.Get(Pagina)
        ' Each case pairs the check-in and check-out values with the expected alert: both empty,
        ' only check-in set, then check-in after check-out.
        For Each caso In {({"", ""}, "Debe llenar el checkin."), ({"2027-04-01", ""}, "Debe llenar el checkOut."),
                          ({"2027-04-05", "2027-04-01"}, "La fecha checkin no puede ser mayor a la fecha checkout.")}
            web.Post("btnRegSlctdID", WebSession.Campos("date_from", caso.Item1(0), "date_to", caso.Item1(1)))
            Assert.Equal(caso.Item2, web.Alerta)
        Next
        ' International cities start on "Seleccione...", which is no city.
        web.Post("chkIntrnalID", WebSession.Campos("chkIntrnalID", "on", "chkNcnalID", Nothing))
        ' Valid dates get past the date checks, so the missing city is the error that shows.
        web.Post("btnRegSlctdID", WebSession.Campos("date_from", "2027-04-01", "date_to", "2027-04-05"))
        Assert.Equal("Debe seleccionar la ciudad destino.", web.Alerta)
    End Sub

    <Fact>
    Public Sub Confirmation_ShowsOnlyTheUsersOwnRequests()
        Dim ajena As Integer
        ' The request is stored for another user, and ajena is read afterwards as its id.
        Call New Request().Registrar_Solicitud_HTL(1, "2027-06-01", "2027-06-03", 1, "2-1", "jose", 2, ajena, 6)
        Dim web As WebSession = WebSession.LoggedIn()
        web.Get("Servicios/Hoteles/reserva_confirm.aspx?is=" & ajena)
        ' A foreign request's confirmation redirects to the hotel list.
        Assert.EndsWith("/reserva_list_view.aspx", web.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub List_ShowsTheRequestAndOpensItsDetail()
        Dim web As WebSession = WebSession.LoggedIn()
        Dim id As Integer = Solicitar(web)
        web.Get("Servicios/Hoteles/reserva_list_view.aspx")
        Dim filas As String() = web.Ids
        Assert.Contains("Solicitudes de hospedaje ( " & filas.Length & " )", web.Text)
        ' Array.IndexOf gives the row position that the grid command expects, e.g.
        ' "Detalle_Rsva$0" for the first row.
        web.Post("grvSlctdHtlID", WebSession.Campos("__EVENTARGUMENT", "Detalle_Rsva$" & Array.IndexOf(filas, id.ToString())))
        Assert.Equal("/Servicios/Hoteles/reserva_detalle.aspx?id=" & id, web.Url.PathAndQuery)
    End Sub

    <Fact>
    Public Sub Detail_MarksASentRequestReceivedWithItsMail()
        Dim web As WebSession = WebSession.LoggedIn()
        Dim id As Integer = Solicitar(web)
        web.Get("Servicios/Hoteles/reserva_detalle.aspx?id=" & id)
        Assert.Contains("Estatus Recibida Ciudad Madrid Hotel Hotel Gran Vía", web.Text)
        Assert.Contains("Observaciones: Piso alto", web.Text)
        Assert.Contains("Carlos López Correo carlos.lopez@norterio.example Cargo Director Código Empleado E-004", web.Text)
        ' The same update mail as for flights: one mail, matched by the id followed by "<".
        Assert.Equal(1, WebSession.Correos("Actualización de solicitud", "N° Solicitud: " & id & "<"))
    End Sub

    <Fact>
    Public Sub Proposal_Opens()
        Dim web As WebSession = WebSession.LoggedIn()
        web.Get("Servicios/Hoteles/propuesta_detalle.aspx?id=1")
        Assert.Contains("Propuesta de hospedaje", web.Text)
    End Sub

End Class
