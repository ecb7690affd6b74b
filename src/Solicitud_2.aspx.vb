' On the first request only, this page fills grvPaxCorpID with three fixed rows of id, name and an
' unchecked chk flag. Page_Load calls CargaVariables, which hands off to LlenarGrvPaxCorp, so a
' postback does not rebuild or rebind the grid.
Imports System.Data
Imports System.Web.UI.WebControls

Public Class Solicitud_2
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If (Page.IsPostBack) Then Return

        CargaVariables()


    End Sub


    Sub CargaVariables()

        LlenarGrvPaxCorp()


    End Sub

    Sub LlenarGrvPaxCorp()

        Dim dt As New DataTable
        dt.Columns.AddRange(New DataColumn(2) {New DataColumn("id", GetType(Integer)), _
                                              New DataColumn("name", GetType(String)), _
                                              New DataColumn("chk", GetType(Boolean))})

        dt.Rows.Add(1, "Andrés", False)
        dt.Rows.Add(2, "Felipe", False)
        dt.Rows.Add(3, "Pedro Salinas Mora", False)

        grvPaxCorpID.DataSource = dt
        grvPaxCorpID.DataBind()

        grvPaxCorpID.UseAccessibleHeader = True
        grvPaxCorpID.HeaderRow.TableSection = TableRowSection.TableHeader

    End Sub

    Protected Sub grvPaxCorpID_RowDataBound(sender As Object, e As GridViewRowEventArgs)

    End Sub
    Protected Sub grvPaxCorpID_RowCommand(sender As Object, e As GridViewCommandEventArgs)

    End Sub


End Class
