''' <summary>
''' Page class whose load handler is empty, so no server-side work runs on load.
''' </summary>
Public Class propuesta_detalle1
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
