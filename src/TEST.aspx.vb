' On the first request only, this page binds grvPaxCorpID to a fixed two-column table of id and
' name, like Solicitud_2 but without the chk column, and then moves the header row into a thead
' section.
Imports System.Data
Imports System.Web.UI.WebControls

Public Class TEST : Inherits System.Web.UI.Page


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If (Page.IsPostBack) Then Return

        LlenarGrvPaxCorp()

    End Sub

    Sub LlenarGrvPaxCorp()

        Dim dt As New DataTable
        dt.Columns.AddRange(New DataColumn(1) {New DataColumn("id", GetType(Integer)), _
                                              New DataColumn("name", GetType(String))})

        dt.Rows.Add(1, "Andrés")
        dt.Rows.Add(2, "Felipe")
        dt.Rows.Add(3, "Pedro Salinas Mora")

        grvPaxCorpID.DataSource = dt
        grvPaxCorpID.DataBind()

        grvPaxCorpID.UseAccessibleHeader = True
        ' This stays after DataBind because HeaderRow is only created once the rows are bound.
        grvPaxCorpID.HeaderRow.TableSection = TableRowSection.TableHeader

    End Sub

    Protected Sub grvPaxCorpID_RowDataBound(sender As Object, e As GridViewRowEventArgs)

    End Sub
    Protected Sub grvPaxCorpID_RowCommand(sender As Object, e As GridViewCommandEventArgs)

    End Sub

End Class
