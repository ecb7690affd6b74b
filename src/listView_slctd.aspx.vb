' Shows a list of request records in a grid for a signed-in user and redirects a clicked row to
' its detail page. Page_Load checks the session login flag. On the first request it fills the grid
' and a count label from Listar_SolctdTkt. A row command then reads the row's first cell and
' redirects with it.
Imports System.Web.UI.WebControls

Public Class listView_slctd
    Inherits System.Web.UI.Page

    Dim objRequest As New Request()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Anyone without the login flag in session goes to the login page. Data loads only on the
        ' first, non-postback request.
        If Session("_ses_userBitLogin") = True Then
            If IsPostBack = True Then
            Else
                CargaVariables()
            End If
        Else
            Response.Redirect("~/Account/login.aspx")
        End If
    End Sub

    Sub CargaVariables()
        ListarSlctdTkt()
    End Sub

    Sub ListarSlctdTkt()
        Dim objTable As DataTable = Nothing
        Try
            objTable = objRequest.Listar_SolctdTkt(0)
            If objTable IsNot Nothing Then
                ' An empty result leaves the grid unbound and the count label unchanged.
                If objTable.Rows.Count > 0 Then
                    grvSlctdTktID.DataSource = objTable
                    grvSlctdTktID.DataBind()

                    lbl_cantRegID.InnerText = objTable.Rows.Count.ToString()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub


    Protected Sub grvSlctdTktID_RowDataBound(sender As Object, e As GridViewRowEventArgs)

    End Sub

    Protected Sub grvSlctdTktID_RowCommand(sender As Object, e As GridViewCommandEventArgs)
        Dim i As Integer = 0
        Dim intID As Integer = 0

        intID = 0
        If e.CommandName = "Detalle_Rsva" Then
            ' CommandArgument holds the row index. An argument of 2 reads the first cell of row
            ' three, and a cell text of 57 redirects to solicitud_detalle.aspx?id=57.
            i = Convert.ToInt32(e.CommandArgument)
            intID = grvSlctdTktID.Rows(i).Cells(0).Text
            Response.Redirect("solicitud_detalle.aspx?id=" & intID)
        End If
    End Sub
End Class
