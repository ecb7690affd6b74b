''' <summary>
''' Master page whose load handler is empty, adding no server-side logic.
''' </summary>
Public Class Site1
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
