''' <summary>Register, log in and out, the login check of every page, lost password, home page.</summary>
Public Class AccountTests

    ''' <summary>
    ''' Each call uses a new WebSession, so no one is logged in, and it returns the page text after
    ''' the register button's postback for the message checks.
    ''' </summary>
    Private Shared Function Registrar(email As String, clave As String, repetida As String) As String
        Dim web As New WebSession()
        web.Get("Account/registro.aspx")
        web.Post("btnRegistroID", New Dictionary(Of String, String) From {{"inpEmailID", email}, {"inpMstryID", clave}, {"inpMstryBID", repetida}})
        Return web.Text
    End Function

    <Fact>
    Public Sub Register_AnEmployeeOnce()
        Assert.Contains("Usuario registrado correctamente.", Registrar("jose.rodriguez@norterio.example", "abc", "abc"))
        ' The same address a second time must get the duplicate message, so this test expects that
        ' address to have no user before it runs.
        Assert.Contains("El correo ya se encuentra asociado a un usuario del sistema.", Registrar("jose.rodriguez@norterio.example", "abc", "abc"))
    End Sub

    <Fact>
    Public Sub Register_RefusesDifferentPasswordsAndNonClients()
        Assert.Contains("Ambas contraseñas deben ser iguales.", Registrar("ana.martinez@norterio.example", "abc", "abd"))
        Assert.Contains("El correo no aparece registrado como cliente.", Registrar("alguien@otra.example", "abc", "abc"))
        ' An empty address with empty passwords is reported like an unknown e-mail, not as a
        ' missing field.
        Assert.Contains("El correo no aparece registrado como cliente.", Registrar("", "", ""))
    End Sub

    <Fact>
    Public Sub Login_OpensHomeWithTheUsersName()
        Dim web As WebSession = WebSession.LoggedIn()
        Assert.EndsWith("/index.aspx", web.Url.AbsolutePath)
        Assert.Contains("Usuario: María González", web.Text)
        Assert.Contains("Servicios/Boleteria/solicitud_boleteria.aspx", web.Html)
        Assert.Contains("Servicios/Hoteles/reserva_list_view.aspx", web.Html)
        ' A logged-in user who opens the login page again goes home.
        web.Get("Account/login.aspx")
        Assert.EndsWith("/index.aspx", web.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub Login_WrongPasswordShowsTheMessage()
        ' The session this returns is not used; the wrong-password attempt below runs in a fresh
        ' session with no one logged in.
        WebSession.LoggedIn()
        Dim web As New WebSession()
        web.Get("Account/login.aspx")
        ' The password field is inpmstryID with a lower-case m here, unlike inpMstryID on the
        ' register page; LoginPage_IsServedWithItsFields checks that name.
        web.Post("btnLoginID", New Dictionary(Of String, String) From {{"inpEmailID", WebSession.Usuario}, {"inpmstryID", "mala"}})
        Assert.EndsWith("/Account/login.aspx", web.Url.AbsolutePath)
        Assert.Contains("Usuario o clave incorrectas.", web.Text)
    End Sub

    <Fact>
    Public Sub Logout_EndsTheSession()
        Dim web As WebSession = WebSession.LoggedIn()
        ' The target is the logout link inside the header control, named the way ASP.NET names
        ' nested controls, with the two ids joined by $.
        web.Post("ctrHeaderID$lnkSalirID")
        Assert.EndsWith("/Account/login.aspx", web.Url.AbsolutePath)
        ' Opening the home page afterwards shows that the session itself ended, not just that the
        ' logout redirected.
        web.Get("index.aspx")
        Assert.EndsWith("/Account/login.aspx", web.Url.AbsolutePath)
    End Sub

    <Theory>
    <InlineData("Servicios/Boleteria/solicitud_boleteria.aspx")>
    <InlineData("Servicios/Boleteria/listView_slctd.aspx")>
    <InlineData("Servicios/Hoteles/solicitud_reserva.aspx")>
    <InlineData("Servicios/Hoteles/reserva_detalle.aspx?id=1")>
    Public Sub PagesBehindLogin_SendAVisitorToLogin(page As String)
        Dim web As New WebSession()
        web.Get(page)
        Assert.EndsWith("/Account/login.aspx", web.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub LoginPage_IsServedWithItsFields()
        Dim web As New WebSession()
        web.Get("Account/login.aspx")
        Assert.Equal("text/html; charset=utf-8", web.ContentType)
        Assert.Contains("name=""inpEmailID""", web.Html)
        Assert.Contains("name=""inpmstryID"" id=""inpmstryID"" type=""password""", web.Html)
        Assert.Contains("id=""btnLoginID""", web.Html)
    End Sub

    <Fact>
    Public Sub LostPassword_OpensWithItsEmailField()
        Dim web As New WebSession()
        web.Get("Account/lostpassword.aspx")
        Assert.Contains("name=""inpEmailID""", web.Html)
    End Sub

    <Fact>
    Public Sub Home_ListsAirportsAndRequestsAFlight()
        Dim web As WebSession = WebSession.LoggedIn()
        Assert.Contains("Caracas - Aeropuerto Internacional Simón Bolívar (CCS)", web.Text)
        ' Before any postback the origin list has no Madrid airport; ticking the international box
        ' and sending no value for the national one swaps the lists, so Madrid appears and the
        ' Caracas airport code is gone.
        Assert.DoesNotContain("Madrid", WebSession.Fields(web.Html)("lstCiudadOrigenID"))
        web.Post("chkIntrnalID", New Dictionary(Of String, String) From {{"chkIntrnalID", "on"}, {"chkNcnalID", Nothing}})
        Assert.Contains("Madrid - Aeropuerto Adolfo Suárez Madrid-Barajas (MAD)", web.Text)
        Assert.DoesNotContain("(CCS)", web.Text)
        ' A date that does not exist is refused by the database; the page says so.
        web.Post("btnSolctd_FlightID", New Dictionary(Of String, String) From {{"date_vuelo", "2027-02-30"}})
        Assert.Contains("alert('Hubo un Error.');", web.Html)
        ' Ids 6 and 7 are the origin and destination, which the confirmation text shows as the
        ' Miami and Madrid airports; class 2 shows as Ejecutiva, and both dates come back as they
        ' were sent.
        web.Post("btnSolctd_FlightID", New Dictionary(Of String, String) From {
            {"lstCiudadOrigenID", "6"}, {"lstCiudadDestinoID", "7"}, {"date_vuelo", "2027-02-01"}, {"date_vueloVueltaID", "2027-02-10"},
            {"lstClaseID", "2"}, {"lstLaID", "4"}})
        Assert.EndsWith("/Confim_Tkt.aspx", web.Url.AbsolutePath)
        Assert.Contains("Origen Miami - Aeropuerto Internacional de Miami (MIA) Destino Madrid - Aeropuerto Adolfo Suárez Madrid-Barajas (MAD) " &
                        "Fecha de ida 2027-02-01 Fecha de vuelta 2027-02-10 Clase Ejecutiva Aerolínea Iberia", web.Text)
    End Sub

End Class
