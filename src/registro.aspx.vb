''' <summary>
''' Registration page that creates a user from an email and a password typed twice. The button click
''' runs ValidarCampos, which calls Registrar only when both password fields match. Registrar passes
''' the email as both the first and the third argument to Registrar_UserB2C and maps the returned
''' status to one of two alert divs. The first load hides both divs so neither shows before a
''' submission.
''' </summary>
Public Class registro
    Inherits System.Web.UI.Page

    Dim objRequest As New Request()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsPostBack = False Then
            Call CargaVariables()
        End If
    End Sub

    Sub CargaVariables()
        dv_alertErrorID.Visible = False
        dv_alertProcsID.Visible = False
    End Sub

    Sub ValidarCampos()
        ' Plain string equality, so any difference in case or whitespace counts as a mismatch.
        If inpMstryID.Value = inpMstryBID.Value Then
            Call Registrar()
        Else
            dv_alertProcsID.Visible = False
            dv_alertErrorID.Visible = True
            dv_alertErrorID.InnerText = "Ambas contraseñas deben ser iguales."
        End If
    End Sub

    Sub Registrar()
        Dim intEstado As Integer = 0
        intEstado = objRequest.Registrar_UserB2C(inpEmailID.Value, inpMstryID.Value,inpEmailID.Value)

        ' Only 0 shows the success div. Each negative code and any other value shows the error
        ' div, and -1, -5 and unlisted codes share one message. Every branch sets both divs, so
        ' exactly one is visible afterwards.
        Select Case intEstado
            Case 0
                dv_alertErrorID.Visible = False
                dv_alertProcsID.Visible = True
                dv_alertProcsID.InnerText = "Usuario registrado correctamente."
            Case -1
                dv_alertErrorID.Visible = True
                dv_alertProcsID.Visible = False
                dv_alertErrorID.InnerText = "Hubo un error, por favor contáctenos a sistemas@empresa.example"
            Case -2
                dv_alertErrorID.Visible = True
                dv_alertProcsID.Visible = False
                dv_alertErrorID.InnerText = "El correo no aparece registrado como cliente. Por favor ponerse en contacto con nuestros asesores."
            Case -3
                dv_alertErrorID.Visible = True
                dv_alertProcsID.Visible = False
                dv_alertErrorID.InnerText = "El correo ya se encuentra asociado a un usuario del sistema."
            Case -4
                dv_alertErrorID.Visible = True
                dv_alertProcsID.Visible = False
                dv_alertErrorID.InnerText = "Hubo un error al intentar registrar el usuario, por favor contáctenos a sistemas@empresa.example"
            Case -5
                dv_alertErrorID.Visible = True
                dv_alertProcsID.Visible = False
                dv_alertErrorID.InnerText = "Hubo un error, por favor contáctenos a sistemas@empresa.example"
            Case Else
                dv_alertErrorID.Visible = True
                dv_alertProcsID.Visible = False
                dv_alertErrorID.InnerText = "Hubo un error, por favor contáctenos a sistemas@empresa.example"
        End Select
    End Sub

    Private Sub btnRegistroID_ServerClick(sender As Object, e As EventArgs) Handles btnRegistroID.ServerClick
        Call ValidarCampos()
    End Sub
End Class
