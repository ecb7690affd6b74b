''' <summary>
''' Page_Load is empty, so the control adds only its markup.
''' </summary>
Public Class ctr_footer
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
