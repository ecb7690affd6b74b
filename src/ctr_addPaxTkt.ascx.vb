' On the first request only, this control shows the modal container and fills the grid with a
' fixed three-row table of ids and names. Postbacks skip both steps. The grid's row-bound and
' row-command handlers are declared but have no body.
Imports System.Web.UI.WebControls

Public Class ctr_addPaxTkt
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Postbacks return here without rebinding, so the grid is not refilled from the fixed
        ' table on later requests.
        If Me.IsPostBack Then
            Exit Sub
        End If
        Me.dv_ModalID.Visible = True
        LlenarGrvPaxCorp()

    End Sub

    Public Sub LlenarGrvPaxCorp()
        Dim dataTablegrvPaxID As New DataTable
        Dim cols As DataColumnCollection = dataTablegrvPaxID.Columns
        Dim ary() As DataColumn = {New DataColumn("id", Type.GetType("System.Int32")),
                                   New DataColumn("name", Type.GetType("System.String"))}
        cols.AddRange(ary)
        dataTablegrvPaxID.Rows.Add(1, "Mario")
        dataTablegrvPaxID.Rows.Add(2, "Elena")
        dataTablegrvPaxID.Rows.Add(3, "Ana Romero")
        grvPaxCorpID.DataSource = dataTablegrvPaxID
        grvPaxCorpID.DataBind()
        ' These settings must follow DataBind, because the header row is created during binding;
        ' setting the section to TableHeader renders that row inside a thead element.
        grvPaxCorpID.UseAccessibleHeader = True
        grvPaxCorpID.HeaderRow.TableSection = TableRowSection.TableHeader
    End Sub

    Protected Sub grvPaxCorpID_RowDataBound(sender As Object, e As GridViewRowEventArgs)
    End Sub

    Protected Sub grvPaxCorpID_RowCommand(sender As Object, e As GridViewCommandEventArgs)

    End Sub
End Class
