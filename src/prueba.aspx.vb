Public Class prueba
    Inherits System.Web.UI.Page
    Protected Property ActiveTab As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only a postback carries a posted tab value to copy back into TabName.
        If IsPostBack Then
            '' this value is a javascript custom array value for active tab
            TabName.Value = Request.Form(TabName.UniqueID)
        End If

    End Sub


End Class
