''' <summary>
''' Every request is checked for the session login flag, including postbacks, and is redirected to
''' the login page when the flag is not True. On the first request of a logged-in user, the header
''' link shows the session's full name. The exit link abandons the session and returns to login.
''' </summary>
Public Class ctr_header
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Session("_ses_userBitLogin") = True Then
            If Page.IsPostBack Then
                Exit Sub
            End If

            Me.Carga_Variables()

        Else
            Response.Redirect("~/Account/login.aspx")

        End If

    End Sub

    Public Sub Carga_Variables()

        Dim userNameHead As String = Nothing
        userNameHead = CType(Session("_ses_userFullName"), String)
        lnk_headUserNameID.InnerText = userNameHead

    End Sub

    Private Sub lnkSalirID_ServerClick(sender As Object, e As EventArgs) Handles lnkSalirID.ServerClick
        Session.Abandon()
        Response.Redirect("~/Account/login.aspx")
    End Sub
End Class
