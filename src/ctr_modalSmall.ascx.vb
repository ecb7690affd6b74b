''' <summary>
''' The modal container is made visible on the first request only; postbacks leave its visibility
''' unchanged.
''' </summary>
Public Class ctr_Modal
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.IsPostBack Then
            Exit Sub
        End If


        Me.dv_ModalID.Visible = True

    End Sub

End Class
