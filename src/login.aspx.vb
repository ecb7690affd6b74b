''' <summary>
''' Login page that checks an email and password through ListarUserClCorp. On a match, it loads the
''' first returned row into session and then redirects to index.aspx. Page_Load sends users whose
''' session already carries the login flag straight to index.aspx. CargarSesion has to run before
''' the redirect, because the login flag it sets is what Page_Load and other pages check. A result
''' of Nothing or an empty table adds a failure alert to the form instead, with a different message
''' for each case.
''' </summary>
Public Class login
    Inherits System.Web.UI.Page
    Dim objRequest As New Request()
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session(_ses_userBitLogin) = True Then
            Response.Redirect("~/index.aspx")
        Else

        End If
    End Sub

    Private Sub btnLoginID_ServerClick(sender As Object, e As EventArgs) Handles btnLoginID.ServerClick
        Dim dt_con As DataTable = Nothing
        Dim sNombre As String
        Dim sEmpresa As String
        Dim sRepLegal As String

        dt_con = objRequest.ListarUserClCorp(inpEmailID.Value, inpmstryID.Value, LIST_USERS.Unico)


        If dt_con IsNot Nothing Then
            If dt_con.Rows.Count > 0 Then
                ' These display values are read by column position (7, 13, 15), so they depend on
                ' the column order of the returned table, unlike the lookups by name in
                ' CargarSesion.
                sNombre = dt_con.Rows(0).Item(7).ToString()
                sEmpresa = dt_con.Rows(0).Item(13).ToString()
                sRepLegal = dt_con.Rows(0).Item(15).ToString()
                Call CargarSesion(dt_con.Rows(0), sNombre, sEmpresa, sRepLegal)
                Response.Redirect("~/index.aspx")
            Else
                ' An empty table means no user matched; a result of Nothing gets the other message
                ' below.
                form1.Controls.Add(New LiteralControl(New Funciones().Alerts(TIPO_ALERTS.FALLA, _alertLogin_ErrorA)))
            End If
        Else
            form1.Controls.Add(New LiteralControl(New Funciones().Alerts(TIPO_ALERTS.FALLA, _alertLogin_ErrorB)))
        End If

    End Sub

    ''' <summary>
    ''' Fills the session keys that every page reads from the user's row of sp_ListUserB2C.
    ''' </summary>
    Sub CargarSesion(dr As DataRow, sNombre As String, sEmpresa As String, sRepLegal As String)
        Session(_ses_userBitLogin) = True
        Session(_ses_userId) = dr("id_User")
        Session(_ses_userIdCliente) = dr("id_Cliente")
        Session(_ses_userIdCorp) = dr("id_Corp")
        Session(_ses_userRegistro) = dr("Registro").ToString()
        Session(_ses_userActivo) = dr("Activo")
        Session(_ses_userNombre) = dr("Nombre").ToString()
        Session(_ses_userApellido) = dr("Apellido").ToString()
        Session(_ses_userFullName) = sNombre
        Session(_ses_userEmail1) = dr("Email_Corp1").ToString()
        Session(_ses_userEmail2) = dr("Email_Corp2").ToString()
        Session(_ses_userCodEmpl) = dr("Cod_Empleado").ToString()
        Session(_ses_userCC) = dr("Centro_Costo").ToString()
        Session(_ses_userCargo) = dr("Cargo").ToString()
        Session(_ses_userCedula) = dr("Cedula").ToString()
        Session(_ses_userCorp) = sEmpresa
        Session(_ses_userCorpRs) = sRepLegal
    End Sub
End Class
