''' <summary>Flight requests: the request page, its confirmation, the list, the detail and the proposal.</summary>
Public Class BoleteriaTests
    Private Const Pagina As String = "Servicios/Boleteria/solicitud_boleteria.aspx"

    ''' <summary>Makes a complete request; returns its id from the confirmation's address.</summary>
    Private Shared Function Solicitar(web As WebSession) As Integer
        web.Get(Pagina)
        web.Post("grvPaxID$ctl02$lstPaxID", WebSession.Campos("grvPaxID$ctl02$lstPaxID", "1"))
        web.Post("btnAdPaxID", WebSession.Campos("btnAdPaxID", "Agregar pasajero"))
        web.Post("grvPaxID$ctl03$lstPaxID", WebSession.Campos("grvPaxID$ctl03$lstPaxID", "2"))
        ' Deleting row index 1 removes the second passenger row, so its ctl03 controls vanish; the
        ' next added row takes the ctl03 prefix again.
        web.Post("grvPaxID", WebSession.Campos("__EVENTARGUMENT", "Delete$1"))
        Assert.DoesNotContain("grvPaxID$ctl03$lstPaxID", web.Html)
        web.Post("btnAdPaxID", WebSession.Campos("btnAdPaxID", "Agregar pasajero"))
        ' The event target is the row's passenger list, so the server reacts to the new passenger
        ' and fills in that row, which the next assertion reads back.
        web.Post("grvPaxID$ctl03$lstPaxID", WebSession.Campos("grvPaxID$ctl03$lstPaxID", "3", "grvPaxID$ctl03$lstTipoAsntoID", "2"))
        Assert.Equal("ana.martinez@norterio.example", WebSession.Fields(web.Html)("grvPaxID$ctl03$txtEmailPaxID"))
        ' Dates go in as yyyy-MM-dd, and passing chk_adc03ID ticks that extra; every field not
        ' named here keeps the value the page last rendered.
        web.Post("btnRegSlctdID", WebSession.Campos("lstTipoID", "1", "hfCdadOrgnID", "1", "hfCdadDstnID", "2", "inpFecIdaNacID", "2027-03-01",
                                         "inpFecVltaNacID", "2027-03-10", "chk_adc03ID", "3", "lstClaseID", "1", "lstLaID", "1", "lstMotivoFlightID", "1"))
        Assert.EndsWith("/solicitud_confirm.aspx", web.Url.AbsolutePath)
        ' The confirmation address ends in "?is=<id>", so stripping the prefix leaves only the
        ' number; with any other query parameter, CInt would throw.
        Return CInt(web.Url.Query.Replace("?is=", ""))
    End Function

    <Fact>
    Public Sub GetAeropuertos_AnswersTheAirportsOfTheCity()
        Dim web As WebSession = WebSession.LoggedIn()
        ' The whole JSON string is compared, so both the order of the entries and the "-<number>"
        ' each one ends with must match; "d" is the wrapper that page methods put around their
        ' result.
        Assert.Equal("{""d"":[""Venezuela Maracaibo, Aeropuerto Internacional La Chinita-2"",""España Madrid, Aeropuerto Adolfo Suárez Madrid-Barajas-7""]}",
                     web.PageMethod(Pagina & "/GetAeropuertos", "Ma"))
    End Sub

    <Fact>
    Public Sub Request_IsStoredWithPassengersExtrasAndMail()
        Dim web As WebSession = WebSession.LoggedIn()
        Dim id As Integer = Solicitar(web)
        ' The "dd/M/yyyy" format pads the day but not the month, so 1 March 2027 reads
        ' "01/3/2027", the same form the page uses for the flight dates.
        Assert.Contains("Tipo Nacional Origen Caracas - Aeropuerto Internacional Simón Bolívar Destino Maracaibo - Aeropuerto Internacional La Chinita " &
                        "Clase Económica Fecha de solicitud " & Date.Today.ToString("dd/M/yyyy") & " Fecha de ida 01/3/2027 Fecha de regreso 10/3/2027 Aerolínea Avior Motivo Negocios", web.Text)
        ' Text replaces tags with spaces and folds white space, so separate cells read as one
        ' space-separated run.
        Assert.Contains("Pasajeros María González maria.gonzalez@norterio.example Ana Martínez ana.martinez@norterio.example Adicionales Equipaje adicional Asistencia en viaje", web.Text)
        ' The trailing "<" ends the match at the id, so request 12 is not also counted inside the
        ' mail for request 123; exactly one registration mail is expected.
        Assert.Equal(1, WebSession.Correos("Registro de solicitud", "N° Solicitud: " & id & "<"))
    End Sub

    <Fact>
    Public Sub Request_ShowsEachValidationMessage()
        Dim web As WebSession = WebSession.LoggedIn()
        ' The validations are hit one at a time: each post fixes the previous error and relies on
        ' the page sending back the earlier values, because Post starts from the fields of the
        ' current page.
        web.Get(Pagina)
        web.Post("btnRegSlctdID", WebSession.Campos("lstTipoID", "0"))
        Assert.Equal("Debe seleccionar el tipo de vuelo.", web.Alerta)
        web.Post("btnRegSlctdID", WebSession.Campos("lstTipoID", "1", "hfCdadOrgnID", "1", "hfCdadDstnID", "1"))
        Assert.Equal("El origen y el destino no pueden ser el mismo.", web.Alerta)
        web.Post("btnRegSlctdID", WebSession.Campos("hfCdadDstnID", "2", "inpFecIdaNacID", "2027-03-10", "inpFecVltaNacID", "2027-03-01"))
        Assert.Equal("La fecha de vuelta no puede ser anterior a la fecha de ida.", web.Alerta)
        ' Setting tipoRuta to "inpIdaNacID" and blanking both dates leaves the departure date as
        ' the first missing field.
        web.Post("btnRegSlctdID", WebSession.Campos("tipoRuta", "inpIdaNacID", "inpFecIdaNacID", "", "inpFecVltaNacID", ""))
        Assert.Equal("Debe seleccionar una fecha de ida.", web.Alerta)
    End Sub

    <Fact>
    Public Sub OneWayRequest_ShowsOnlyItsDeparture()
        Dim web As WebSession = WebSession.LoggedIn()
        web.Get(Pagina)
        web.Post("grvPaxID$ctl02$lstPaxID", WebSession.Campos("grvPaxID$ctl02$lstPaxID", "4"))
        ' With no extra ticked, the request is stored all the same.
        web.Post("btnRegSlctdID", WebSession.Campos("lstTipoID", "2", "hfCdadOrgnID", "1", "hfCdadDstnID", "6", "tipoRuta", "inpIdaNacID", "inpFecIdaNacID", "2027-05-02",
                                         "chk_adc02ID", Nothing))
        Assert.Contains("Tipo Internacional", web.Text)
        ' The detail address is made from the confirmation address by swapping the page and the
        ' parameter name; the id stays, e.g. "?is=41" becomes "solicitud_detalle.aspx?id=41".
        web.Get(web.Url.PathAndQuery.Replace("solicitud_confirm.aspx?is=", "solicitud_detalle.aspx?id="))
        Assert.Contains("Solo ida Ruta: Caracas a Miami | Fecha: 02/5/2027", web.Text)
        Assert.DoesNotContain("Ida y vuelta", web.Text)
    End Sub

    <Fact>
    Public Sub Confirmation_ShowsOnlyTheUsersOwnRequests()
        Dim ajena As Integer
        ' The request is stored directly under another user, outside this session, and ajena is
        ' read afterwards as its id.
        Call New Request().Registrar_SolicitudTkt(1, 1, "2027-06-01", 1, 1, "2", "jose", 2, ajena, 2)
        Dim web As WebSession = WebSession.LoggedIn()
        web.Get("Servicios/Boleteria/solicitud_confirm.aspx?is=" & ajena)
        ' Opening the confirmation of a request that belongs to someone else sends the user to the
        ' list instead.
        Assert.EndsWith("/listView_slctd.aspx", web.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub List_ShowsTheRequestAndOpensItsDetail()
        Dim web As WebSession = WebSession.LoggedIn()
        Dim id As Integer = Solicitar(web)
        web.Get("Servicios/Boleteria/listView_slctd.aspx")
        Dim filas As String() = web.Ids
        Assert.Contains(id.ToString(), filas)
        ' The count in the heading must equal the number of rows read by Ids.
        Assert.Contains("Solicitudes de boletos ( " & filas.Length & " )", web.Text)
        ' The command argument carries the 0-based row position, not the id: if the id is in the
        ' third row, the argument is "Detalle_Rsva$2".
        web.Post("grvSlctdTktID", WebSession.Campos("__EVENTARGUMENT", "Detalle_Rsva$" & Array.IndexOf(filas, id.ToString())))
        Assert.Equal("/Servicios/Boleteria/solicitud_detalle.aspx?id=" & id, web.Url.PathAndQuery)
    End Sub

    <Fact>
    Public Sub Detail_MarksASentRequestReceivedWithItsMail()
        Dim web As WebSession = WebSession.LoggedIn()
        Dim id As Integer = Solicitar(web)
        ' Opening a sent request as its owner moves it to "Recibida" and sends one update mail.
        web.Get("Servicios/Boleteria/solicitud_detalle.aspx?id=" & id)
        Assert.Contains("Estatus Recibida", web.Text)
        Assert.Contains("Ruta: Caracas a Maracaibo | Ida: 01/3/2027 | Regreso: 10/3/2027", web.Text)
        Assert.Contains("Ana Martínez Correo ana.martinez@norterio.example Cargo Coordinadora Código Empleado E-003", web.Text)
        Assert.Equal(1, WebSession.Correos("Actualización de solicitud", "N° Solicitud: " & id & "<"))
        ' Once received, opening it again sends no other mail.
        web.Get("Servicios/Boleteria/solicitud_detalle.aspx?id=" & id)
        Assert.Equal(1, WebSession.Correos("Actualización de solicitud", "N° Solicitud: " & id & "<"))
    End Sub

    <Fact>
    Public Sub Proposal_Opens()
        Dim web As WebSession = WebSession.LoggedIn()
        ' The test relies on a proposal with id 1 already being in the database.
        web.Get("Servicios/Boleteria/propuesta_detalle.aspx?id=1")
        Assert.Contains("Propuesta de boletos", web.Text)
    End Sub

End Class
