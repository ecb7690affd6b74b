' Builds a corporate travel request page that fills flight and hotel pickers on first load and
' then registers the chosen flight. Airport, class, airline and hotel-city lists are bound from
' DataTables returned by the shared objRequest field, while the passenger and guest grids are
' bound from fixed in-memory tables. The national and international checkboxes act as a pair:
' checking one clears and re-enables the other and reloads the airports with type 1 or 2. The
' submit button first calls Registrar_Solicitud, then either redirects to Confim_Tkt.aspx with the
' chosen texts in the query string or shows an alert.
Imports System.Net.Mail

Public Class index
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' One instance is created with each page object, so every loader and handler in a single
    ''' request uses the same objRequest.
    ''' </summary>
    Dim objRequest As New Request

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On postback the lists keep the user's choices; binding them again would reset each one
        ' to its first item.
        If Page.IsPostBack Then Exit Sub
        CargaVariables()
    End Sub

    ''' <summary>
    ''' Sets the initial state to one way and national. The national box is disabled, so the user
    ''' can only switch by checking international. Airports are loaded with type 1 to match the
    ''' national box.
    ''' </summary>
    Public Sub CargaVariables()
        inpIdaID.Checked = True
        chkNcnalID.Checked = True
        chkNcnalID.Enabled = False
        chkIntrnalID.Checked = False

        ListarAeropuertos(1)
        ListarClaseVuelos()
        ListarAerolineas()
        Listar_CiudadxHotel(True, False)
        Listar_CiudadxHotel(False, True)
        LlenarGrvPaxCorp()
        LlenarGrvHuespedCorp()
        ListarAerolineas()
    End Sub

    ''' <summary>
    ''' Binds origin and destination to the same table with the same value and text fields, so both
    ''' offer identical airports. The clear runs first so that switching between national and
    ''' international replaces the entries instead of appending to them.
    ''' </summary>
    Sub ListarAeropuertos(Optional intTipo As Integer = 0)
        Dim dtConsulta As DataTable = Nothing
        dtConsulta = objRequest.ListarAeropuertos(intTipo)
        lstCiudadOrigenID.Items.Clear()
        lstCiudadDestinoID.Items.Clear()
        If Not dtConsulta Is Nothing Then
            If dtConsulta.Rows.Count > 0 Then
                lstCiudadOrigenID.DataSource = dtConsulta
                lstCiudadDestinoID.DataSource = dtConsulta
                lstCiudadOrigenID.DataValueField = "Id_CodAeropuerto"
                lstCiudadDestinoID.DataValueField = "Id_CodAeropuerto"
                lstCiudadOrigenID.DataTextField = "Name"
                lstCiudadDestinoID.DataTextField = "Name"
                lstCiudadOrigenID.DataBind()
                lstCiudadDestinoID.DataBind()
                ' Preselects the first airport in each list.
                lstCiudadOrigenID.SelectedIndex = 0
                lstCiudadDestinoID.SelectedIndex = 0
            Else
                ' The lists were cleared above, so N/A is their only entry.
                lstCiudadOrigenID.Items.Insert(0, "N/A")
                lstCiudadDestinoID.Items.Insert(0, "N/A")
            End If
        Else
            ' A null result also leaves N/A as the only entry.
            lstCiudadOrigenID.Items.Insert(0, "N/A")
            lstCiudadDestinoID.Items.Insert(0, "N/A")
        End If
    End Sub

    ''' <summary>
    ''' Unlike the airport loader, this one clears only when rows exist, so a null result leaves the
    ''' current items unchanged.
    ''' </summary>
    Sub ListarClaseVuelos()
        Dim dtConsulta As DataTable = Nothing
        dtConsulta = objRequest.ListarClaseVuelos()
        If Not dtConsulta Is Nothing Then
            If dtConsulta.Rows.Count > 0 Then
                lstClaseID.Items.Clear()
                lstClaseID.DataSource = dtConsulta
                lstClaseID.DataValueField = "Id_ClaseVuelo"
                lstClaseID.DataTextField = "Descripcion"
                lstClaseID.DataBind()
                lstClaseID.SelectedIndex = 0
            Else
                lstClaseID.Items.Insert(0, "N/A")
            End If
        End If
    End Sub

    Sub ListarAerolineas(Optional id As Integer = 0)
        Dim dtConsulta As DataTable = Nothing
        ' The value is the airline's ID_Aerolinea and the text its Descripcion, so
        ' Registrar_Solicitud reads the id while the redirect shows the name.
        dtConsulta = objRequest.ListarAerolineas(0)
        If Not dtConsulta Is Nothing Then
            If dtConsulta.Rows.Count > 0 Then
                lstLaID.Items.Clear()
                lstLaID.DataSource = dtConsulta
                lstLaID.DataValueField = "ID_Aerolinea"
                lstLaID.DataTextField = "Descripcion"
                lstLaID.DataBind()
                lstLaID.SelectedIndex = 0
            Else
                lstLaID.Items.Insert(0, "N/A")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Each flag loads its own list independently. National fills lstCiudadHtlID with arguments
    ''' (True, True, False) and international fills lstCiudadHtlIntID with (True, False, True).
    ''' CargaVariables calls this twice, one flag at a time, so each query runs once.
    ''' </summary>
    Sub Listar_CiudadxHotel(Optional bitNacional As Boolean = False, Optional bitInternacional As Boolean = False)
        Dim dtConsulta As DataTable = Nothing
        If bitNacional = True Then
            dtConsulta = objRequest.listarCiudadxHotel(True, True, False)
            If Not dtConsulta Is Nothing Then
                If dtConsulta.Rows.Count > 0 Then
                    lstCiudadHtlID.DataSource = dtConsulta
                    ' Value and text are both the city name, so SelectedValue yields a name and
                    ' not an id.
                    lstCiudadHtlID.DataValueField = "Ciudad"
                    lstCiudadHtlID.DataTextField = "Ciudad"
                    lstCiudadHtlID.DataBind()
                    lstCiudadHtlID.SelectedIndex = 0
                Else
                    lstCiudadHtlID.Items.Insert(0, "N/A")
                End If
            End If
        End If
        If bitInternacional = True Then
            dtConsulta = objRequest.listarCiudadxHotel(True, False, True)
            If Not dtConsulta Is Nothing Then
                If dtConsulta.Rows.Count > 0 Then
                    lstCiudadHtlIntID.DataSource = dtConsulta
                    lstCiudadHtlIntID.DataValueField = "Ciudad"
                    lstCiudadHtlIntID.DataTextField = "Ciudad"
                    lstCiudadHtlIntID.DataBind()
                    lstCiudadHtlIntID.SelectedIndex = 0
                Else
                    lstCiudadHtlIntID.Items.Insert(0, "N/A")
                End If
            End If
        End If
    End Sub

    Sub Listar_TipoHabitacion()
        Dim dtConsulta As DataTable = Nothing
        dtConsulta = objRequest.ListarTipoHabitacion()
        If Not dtConsulta Is Nothing Then
            If dtConsulta.Rows.Count > 0 Then
                lstClaseID.DataSource = dtConsulta
                lstClaseID.DataValueField = "Id_ClaseVuelo"
                lstClaseID.DataTextField = "Descripcion"
                lstClaseID.DataBind()
                lstClaseID.SelectedIndex = 0
            Else
                lstClaseID.Items.Insert(0, "N/A")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds an id, name and chk table with three fixed rows, each with chk False, and binds it to
    ''' the passenger grid.
    ''' </summary>
    Sub LlenarGrvPaxCorp()
        Dim tabla As DataTable = New DataTable
        With tabla.Columns
            .AddRange(New DataColumn() {
                New DataColumn("id", GetType(Integer)),
                New DataColumn("name", GetType(String)),
                New DataColumn("chk", GetType(Boolean))
            })
        End With
        With tabla.Rows
            .Add(1, "Mario", False)
            .Add(2, "Lucas", False)
            .Add(3, "Ana de los Ríos", False)
        End With

        grvPaxCorpID.DataSource = tabla
        grvPaxCorpID.DataBind()
        ' HeaderRow is set only after DataBind because the grid creates that row during binding.
        ' TableHeader makes it render inside a thead section.
        grvPaxCorpID.UseAccessibleHeader = True
        grvPaxCorpID.HeaderRow.TableSection = TableRowSection.TableHeader
    End Sub

    ''' <summary>
    ''' Builds the same fixed three-row table for the guest grid. The grid's RowDataBound handler
    ''' then fills each row's room-type list.
    ''' </summary>
    Sub LlenarGrvHuespedCorp()
        Dim tabla As DataTable = New DataTable
        With tabla.Columns
            .AddRange(New DataColumn() {
                New DataColumn("id", GetType(Integer)),
                New DataColumn("name", GetType(String)),
                New DataColumn("chk", GetType(Boolean))
            })
        End With
        With tabla.Rows
            .Add(1, "Mario", False)
            .Add(2, "Lucas", False)
            .Add(3, "Ana de los Ríos", False)
        End With

        grvHuespedesID.DataSource = tabla
        grvHuespedesID.DataBind()
        grvHuespedesID.UseAccessibleHeader = True
        grvHuespedesID.HeaderRow.TableSection = TableRowSection.TableHeader
    End Sub

    ''' <summary>
    ''' Only the box that has just become checked acts. It disables itself, re-enables and unchecks
    ''' the other box, and reloads airports with type 1.
    ''' </summary>
    Private Sub chkNcnalID_CheckedChanged(sender As Object, e As EventArgs) Handles chkNcnalID.CheckedChanged
        If chkNcnalID.Checked Then
            chkNcnalID.Enabled = False
            chkIntrnalID.Enabled = True
            chkIntrnalID.Checked = False
            ListarAeropuertos(1)
        End If
    End Sub

    Private Sub chkIntrnalID_CheckedChanged(sender As Object, e As EventArgs) Handles chkIntrnalID.CheckedChanged
        ' Mirrors the national handler and reloads airports with type 2.
        If chkIntrnalID.Checked Then
            chkIntrnalID.Enabled = False
            chkNcnalID.Enabled = True
            chkNcnalID.Checked = False
            ListarAeropuertos(2)
        End If
    End Sub

    Protected Sub grvPaxCorpID_RowDataBound(sender As Object, e As GridViewRowEventArgs)

    End Sub

    Protected Sub grvPaxCorpID_RowCommand(sender As Object, e As GridViewCommandEventArgs)

    End Sub

    Protected Sub grvHuespedesID_RowDataBound(sender As Object, e As GridViewRowEventArgs)
        ' Header and footer rows have no lstTipoHbtID, so only data rows are filled. The room-type
        ' query runs once per data row, which is three times for the fixed table.
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim dLTipoHtl As DropDownList = e.Row.FindControl("lstTipoHbtID")
            Dim dtConsulta As DataTable = Nothing
            dtConsulta = objRequest.ListarTipoHabitacion()
            If Not dtConsulta Is Nothing Then
                If dtConsulta.Rows.Count > 0 Then
                    dLTipoHtl.DataSource = dtConsulta
                    ' Room types use the id and Tipo_Habitacion fields. A null result leaves the
                    ' row's list empty.
                    dLTipoHtl.DataValueField = "id"
                    dLTipoHtl.DataTextField = "Tipo_Habitacion"
                    dLTipoHtl.DataBind()
                    dLTipoHtl.SelectedIndex = 0
                Else
                    dLTipoHtl.Items.Insert(0, "N/A")
                End If
            End If
        End If
    End Sub

    Protected Sub grvHuespedesID_RowCommand(sender As Object, e As GridViewCommandEventArgs)

    End Sub

    Private Sub btnSolctd_FlightID_ServerClick(sender As Object, e As EventArgs) Handles btnSolctd_FlightID.ServerClick

        ' The request is stored before navigating, so the confirmation page is reached only after
        ' a successful registration.
        If Registrar_Solicitud() = True Then
            Dim str As String = ""
            ' For example, national plus one way gives tp = "Nacional - OneWay", while
            ' international with return gives "Internacional - Ida Vuelta".
            Dim strNacInternac As String = IIf(chkNcnalID.Checked = True, "Nacional", "Internacional")
            Dim strTipoIda As String = IIf(inpIdaID.Checked = True, "OneWay", "Ida Vuelta")

            ' Sends display texts rather than ids: fs is today's date, og/dn are the airport
            ' names, fi/fv are the raw date inputs, and cl/la are the class and airline names.
            ' Each value is URL-encoded, so spaces, hyphens and accented letters survive in the
            ' query string.
            str = String.Concat("fs=", Server.UrlEncode(Today.Date.ToString), "&tp=", Server.UrlEncode(strNacInternac & " - " & strTipoIda), "&og=", Server.UrlEncode(lstCiudadOrigenID.SelectedItem.Text), "&dn=", Server.UrlEncode(lstCiudadDestinoID.SelectedItem.Text), "&fi=", Server.UrlEncode(date_vuelo.Value), "&fv=", Server.UrlEncode(date_vueloVueltaID.Value), "&cl=", Server.UrlEncode(lstClaseID.SelectedItem.Text), "&la=", Server.UrlEncode(lstLaID.SelectedItem.Text))
            Response.Redirect("Confim_Tkt.aspx" & "?" & str)

        Else
            ' The script is registered under the key "alert", and the page stays in place with its
            ' current selections.
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "alert", "alert('Hubo un Error.');", True)
        End If
    End Sub

    ''' <summary>
    ''' Turns the selected values into integers and passes them, with fixed constants, to
    ''' Registrar_SolicitudCorp. The flight type is sent as two separate booleans taken from the
    ''' one-way and round-trip inputs.
    ''' </summary>
    Function Registrar_Solicitud()
        Dim intVl As Integer = 1
        Dim inpIdaIDVl As Boolean = inpIdaID.Checked
        Dim inpIdaVltaIDVl As Boolean = inpIdaVltaID.Checked

        ' SelectedValue is a string, so these assignments rely on implicit conversion to Integer.
        Dim lstCiudadOrigenIDVl As Integer = lstCiudadOrigenID.SelectedValue
        Dim lstCiudadDestinoIDVl As Integer = lstCiudadDestinoID.SelectedValue
        Dim date_vueloVl As String = date_vuelo.Value
        Dim date_vueloVueltaIDVl As String = date_vueloVueltaID.Value

        Dim lstClaseIDVl As Integer = lstClaseID.SelectedValue
        Dim lstLaIDVl As Integer = lstLaID.SelectedValue

        Dim resultadoSol As Integer = objRequest.Registrar_SolicitudCorp(intVl, 1, 201, "17059400", 1, lstCiudadOrigenIDVl, lstCiudadDestinoIDVl, date_vueloVl, date_vueloVueltaIDVl, lstLaIDVl, lstClaseIDVl, 1, 0, inpIdaIDVl, inpIdaVltaIDVl)
        ' Any result of zero or more counts as success, and only a negative result is reported as
        ' failure.
        If Not resultadoSol < 0 Then


            Return True
        Else
            Return False
        End If


    End Function

End Class
