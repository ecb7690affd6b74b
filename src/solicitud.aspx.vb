''' <summary>
''' On first load only, the page ticks the national-flight checkbox and binds the passenger grid to
''' an in-memory table of three rows. ListarAeropuertos fills the origin list from objRequest,
''' falling back to a single N/A entry.
''' </summary>
Public Class solicitud
    Inherits System.Web.UI.Page

    Dim objRequest As New Request()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.IsPostBack Then
            ' Returning early on postback keeps the user's checkbox and grid changes from being
            ' reset to these defaults.
            Exit Sub
        End If
        CargaVariables()

    End Sub
    Sub CargaVariables()

        chkNacFligthID.Checked = True

        LlenarGrvPaxCorp()

    End Sub
    Sub ListarAeropuertos(Optional intTipo As Integer = 0)
        Dim dt As DataTable = Nothing
        dt = objRequest.ListarAeropuertos(intTipo)
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                lstCiudadOrigenID.Items.Clear()
                lstCiudadOrigenID.DataSource = dt
                lstCiudadOrigenID.DataValueField = "ID_StatusCotizacion"
                lstCiudadOrigenID.DataTextField = "Descripcion"
                lstCiudadOrigenID.DataBind()
                lstCiudadOrigenID.SelectedIndex = 0
            Else
                ' Existing items are not cleared here, so repeated calls that get no rows each add
                ' another N/A at the top.
                lstCiudadOrigenID.Items.Insert(0, "N/A")
            End If
        Else
            lstCiudadOrigenID.Items.Insert(0, "N/A")
        End If

    End Sub
    Sub LlenarGrvPaxCorp()

        Dim ds As New DataTable
        ' Each Rows.Add below passes values positionally in this column order: id, name, chk.
        ds.Columns.AddRange({New DataColumn("id", GetType(Integer)), New DataColumn("name", GetType(String)), New DataColumn("chk", GetType(Boolean))})

        ds.Rows.Add(1, "Mateo", False)
        ds.Rows.Add(2, "Lucas", False)
        ds.Rows.Add(3, "Pablo Sierra Montes", False)
        grvPaxCorpID.DataSource = ds
        grvPaxCorpID.DataBind()
        grvPaxCorpID.UseAccessibleHeader = True
        ' HeaderRow exists only after DataBind, and marking it TableHeader renders the header
        ' inside a thead section.
        grvPaxCorpID.HeaderRow.TableSection = Web.UI.WebControls.TableRowSection.TableHeader
    End Sub

    Protected Sub grvPaxCorpID_RowCommand(sender As Object, e As Web.UI.WebControls.GridViewCommandEventArgs)

    End Sub

    Protected Sub grvPaxCorpID_RowDataBound(sender As Object, e As Web.UI.WebControls.GridViewRowEventArgs)

    End Sub

End Class
