''' <summary>
''' Web Forms page class whose Load handler runs no code.
''' </summary>
Public Class propuesta_detalle
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
