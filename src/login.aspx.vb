Public Class login
    Inherits System.Web.UI.Page
    Dim objRequest As New Request()
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any True value in this session key sends the user straight to the index page, so the
        ' form below is only reachable while it is unset or False.
        If Session("bitLogin") = True Then
            Response.Redirect("index.aspx")
        Else

        End If
    End Sub

    Private Sub btnLoginID_ServerClick(sender As Object, e As EventArgs) Handles btnLoginID.ServerClick
        Dim dt_con As DataTable = Nothing
        Dim sNombre As String
        Dim sEmpresa As String
        Dim sRepLegal As String

        dt_con = objRequest.ListarUserClCorp(inpEmailID.Value, inpmstryID.Value, 1)


        If dt_con IsNot Nothing Then
            If dt_con.Rows.Count > 0 Then
                ' Columns are read by position, so the query must keep at least 16 columns in this
                ' order.
                sNombre = dt_con.Rows(0).Item(7).ToString()
                sEmpresa = dt_con.Rows(0).Item(13).ToString()
                sRepLegal = dt_con.Rows(0).Item(15).ToString()
            End If
        Else

        End If

    End Sub
End Class
