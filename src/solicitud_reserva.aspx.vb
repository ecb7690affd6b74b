' Code-behind for an ASP.NET Web Forms page where a logged-in user files a hotel booking request.
' On the first request it loads national cities and their hotels, six add-on checkboxes and a
' one-row guest grid; later postbacks handle the national/international switch, city changes,
' adding and deleting guest rows, and submission. The guest grid is mirrored by a DataTable kept
' in ViewState under "CurrentTable", which several methods read and rewrite. Grid rows and table
' rows are matched by position, so both must hold the same number of rows. Submitting checks the
' inputs in order, turns guests and add-ons into comma-separated strings, registers the request,
' sends a mail and redirects to the confirmation page, showing any failure through FillAlerts.
Imports System.Configuration
Imports System.Web.UI.WebControls
Imports GarveNo.Request
Imports GarveNo.Funciones
Imports System.Web

Public Class solicitud_reserva
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Source of every data call on the page: the city, hotel, add-on and room-type lists and the
    ''' request registration.
    ''' </summary>
    Private objRequest As New Request
    ''' <summary>
    ''' Helper used to build alert markup and to send the request mail.
    ''' </summary>
    Private objFuntions As New Funciones
    ''' <summary>
    ''' The session login flag gates the page, and anything other than True sends the user to the
    ''' login page. Postbacks return early so the lists and grid keep their restored state;
    ''' rebuilding them here would wipe the user's choices before the event handlers run.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session.Item("_ses_userBitLogin") = True Then

            If IsPostBack Then
                Return
            Else
                ' Runs only on the first GET, so defaults are applied once.
                Carga_Variables()
            End If

        Else
            Response.Redirect("~/Account/login.aspx")
        End If
    End Sub

    ''' <summary>
    ''' Puts the page in its default national mode and fills every control. Cities must be bound
    ''' before hotels, because the hotel query takes the city list's SelectedValue. In national mode
    ''' no placeholder is inserted, so the first city is selected and its hotels load.
    ''' </summary>
    Public Sub Carga_Variables()

        chkNcnalID.Checked = True
        ' The checked box is disabled so it cannot be cleared directly. The two boxes behave like
        ' a radio pair that is switched only by checking the other one.
        chkNcnalID.Enabled = False
        chkIntrnalID.Checked = False

        Listar_Ciudad(True, False)
        Llenar_HotelxCiudad(True, False, lstCiudadxHotelID.SelectedValue.ToString)

        ListarAdicionales()

        FirstGridViewRow()

        Cargar_InfoSolicitanteCorp()
    End Sub

    ''' <summary>
    ''' Shows the requester's full name from the session, or "N/A" when it is empty.
    ''' </summary>
    Public Sub Cargar_InfoSolicitanteCorp()

        Dim strAliasCorp As String = Nothing

        strAliasCorp = Session.Item("_ses_userFullName").ToString

        lnk_SolicitanteCorpID.InnerText = IIf(strAliasCorp = "" Or strAliasCorp = Nothing, "N/A", strAliasCorp)

    End Sub

    ''' <summary>
    ''' Each call appends a new Literal holding the markup returned by Alerts for the given type, so
    ''' several alerts in one request stack up. Controls added dynamically are not recreated on the
    ''' next postback, so an alert shows for one response only.
    ''' </summary>
    Public Sub FillAlerts(intTipoAlert As Integer, strMensaje As String)

        Dim objPlaceHolder As System.Web.UI.WebControls.Literal
        Dim collPHControl As System.Web.UI.ControlCollection

        collPHControl = plhAlert.Controls
        objPlaceHolder = New System.Web.UI.WebControls.Literal

        objPlaceHolder.Text = objFuntions.Alerts(intTipoAlert, strMensaje)
        collPHControl.Add(objPlaceHolder)
        plhAlert.Visible = True

    End Sub

    ''' <summary>
    ''' Binds the city list for the chosen mode. If both flags are True, the international binding
    ''' replaces the national one. Only the international branch inserts "Seleccione..." with an
    ''' empty value at index 0. In that mode no city is selected until the user picks one, and the
    ''' empty value is caught by the city check during registration.
    ''' </summary>
    Public Sub Listar_Ciudad(Optional bitNacional As Boolean = False, Optional bitInternacional As Boolean = False)
        If bitNacional = True Then
            Dim tblNCN As DataTable

            tblNCN = objRequest.listarCiudadxHotel(True, True, False)
            lstCiudadxHotelID.DataSource = tblNCN
            lstCiudadxHotelID.DataValueField = "Ciudad"
            lstCiudadxHotelID.DataTextField = "Ciudad"
            lstCiudadxHotelID.DataBind()
        End If

        If bitInternacional = True Then
            Dim tblCN As DataTable
            tblCN = objRequest.listarCiudadxHotel(True, False, True)
            lstCiudadxHotelID.DataSource = tblCN
            lstCiudadxHotelID.DataValueField = "Ciudad"
            lstCiudadxHotelID.DataTextField = "Ciudad"
            lstCiudadxHotelID.DataBind()
            lstCiudadxHotelID.Items.Insert(0, New ListItem("Seleccione...", ""))
        End If
    End Sub

    ''' <summary>
    ''' Binds hotels for the given mode and city, with hotel ids as values and names as text. The
    ''' inserted "Seleccione..." item has its text as its value, and registration sends hotel 0 when
    ''' that item, at index 0, is selected.
    ''' </summary>
    Public Sub Llenar_HotelxCiudad(ByVal bitNacional As Boolean, ByVal bitInternacional As Boolean, ByVal strCiudad As String)

        Dim tblHotelxCiudad As DataTable

        tblHotelxCiudad = objRequest.listarHotelxCiudad(True, bitNacional, bitInternacional, strCiudad)

        lstHotelxCiudadID.DataSource = tblHotelxCiudad
        lstHotelxCiudadID.DataValueField = "ID_Hoteles"
        lstHotelxCiudadID.DataTextField = "Nombre"
        lstHotelxCiudadID.DataBind()
        lstHotelxCiudadID.Items.Insert(0, "Seleccione...")

    End Sub

    ''' <summary>
    ''' Copies up to six add-on rows onto the six fixed label/checkbox pairs, using column 1 as the
    ''' label and column 0 as the checkbox value. Extra rows fall outside the Select Case and are
    ''' ignored. When there are fewer rows, the remaining pairs keep their markup defaults.
    ''' </summary>
    Public Sub ListarAdicionales()

        Dim incCiclo As Integer = 0
        Dim tblAdcionales As DataTable = Nothing

        tblAdcionales = objRequest.ListarAdicionales(2, False, False)

        If tblAdcionales IsNot Nothing Then
            If tblAdcionales.Rows.Count > 0 Then
                ' index is 1-based for the Select Case, while incCiclo is the matching 0-based row
                ' pointer, always index - 1.
                For index As Integer = 1 To tblAdcionales.Rows.Count
                    Select Case index
                        Case 1
                            lblchk01.InnerText = tblAdcionales.Rows(incCiclo)(1).ToString()
                            chk_adc01ID.Value = tblAdcionales.Rows(incCiclo)(0).ToString()
                        Case 2
                            lblchk02.InnerText = tblAdcionales.Rows(incCiclo)(1).ToString()
                            chk_adc02ID.Value = tblAdcionales.Rows(incCiclo)(0).ToString()
                        Case 3
                            lblchk03.InnerText = tblAdcionales.Rows(incCiclo)(1).ToString()
                            chk_adc03ID.Value = tblAdcionales.Rows(incCiclo)(0).ToString()
                        Case 4
                            lblchk04.InnerText = tblAdcionales.Rows(incCiclo)(1).ToString()
                            chk_adc04ID.Value = tblAdcionales.Rows(incCiclo)(0).ToString()
                        Case 5
                            lblchk05.InnerText = tblAdcionales.Rows(incCiclo)(1).ToString()
                            chk_adc05ID.Value = tblAdcionales.Rows(incCiclo)(0).ToString()
                        Case 6
                            lblchk06.InnerText = tblAdcionales.Rows(incCiclo)(1).ToString()
                            chk_adc06ID.Value = tblAdcionales.Rows(incCiclo)(0).ToString()
                    End Select

                    incCiclo = incCiclo + 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Seeds the guest table with a single blank row numbered 1 so the grid renders one guest line.
    ''' Col1 to Col6 hold, in order, the values of cells 1 to 6: guest dropdown, email, employee
    ''' code, cc, room type and hidden client id. Binding raises RowDataBound, which fills that
    ''' row's dropdowns.
    ''' </summary>
    Private Sub FirstGridViewRow()
        Dim dt As New DataTable()
        Dim dr As DataRow = Nothing
        dt.Columns.Add(New DataColumn("RowNumber", GetType(String)))
        dt.Columns.Add(New DataColumn("Col1", GetType(String)))
        dt.Columns.Add(New DataColumn("Col2", GetType(String)))
        dt.Columns.Add(New DataColumn("Col3", GetType(String)))
        dt.Columns.Add(New DataColumn("Col4", GetType(String)))
        dt.Columns.Add(New DataColumn("Col5", GetType(String)))
        dt.Columns.Add(New DataColumn("Col6", GetType(String)))

        dr = dt.NewRow()
        dr("RowNumber") = 1
        dr("Col1") = String.Empty
        dr("Col2") = String.Empty
        dr("Col3") = String.Empty
        dr("Col4") = String.Empty
        dr("Col5") = String.Empty
        dr("Col6") = String.Empty

        dt.Rows.Add(dr)
        'Store the DataTable in ViewState
        ViewState("CurrentTable") = dt

        grvHuespedID.DataSource = dt
        grvHuespedID.DataBind()
    End Sub

    ''' <summary>
    ''' Saves what the user entered in each existing grid row into the table, appends one blank row,
    ''' rebinds, and then restores the saved values into the fresh controls, because rebinding
    ''' resets them. For example, with 2 rows the loop writes table rows 0 and 1 and keeps a new row
    ''' numbered 3. The grid must have at least as many rows as the table.
    ''' </summary>
    Private Sub AddNewRow()
        Dim rowIndex As Integer = 0
        If ViewState("CurrentTable") IsNot Nothing Then
            Dim dtCurrentTable As DataTable = DirectCast(ViewState("CurrentTable"), DataTable)
            Dim drCurrentRow As DataRow = Nothing
            If dtCurrentTable.Rows.Count > 0 Then
                For i As Integer = 1 To dtCurrentTable.Rows.Count
                    Dim lstHuespedID As DropDownList = DirectCast(grvHuespedID.Rows(rowIndex).Cells(1).FindControl("lstHuespedID"), DropDownList)
                    Dim txtEmailPaxID As TextBox = DirectCast(grvHuespedID.Rows(rowIndex).Cells(2).FindControl("txtEmailPaxID"), TextBox)
                    Dim txtCodEmpleadoID As TextBox = DirectCast(grvHuespedID.Rows(rowIndex).Cells(3).FindControl("txtCodEmpleadoID"), TextBox)
                    Dim txtCcID As TextBox = DirectCast(grvHuespedID.Rows(rowIndex).Cells(4).FindControl("txtCcID"), TextBox)
                    Dim lstTipoHabtID As DropDownList = DirectCast(grvHuespedID.Rows(rowIndex).Cells(5).FindControl("lstTipoHabtID"), DropDownList)
                    Dim hdf_idClntID As HiddenField = DirectCast(grvHuespedID.Rows(rowIndex).Cells(6).FindControl("hdf_idClntID"), HiddenField)

                    drCurrentRow = dtCurrentTable.NewRow()
                    ' A new row is created on every pass, but only the one from the last pass is
                    ' added, so its number is count + 1.
                    drCurrentRow("RowNumber") = i + 1

                    ' DropDownList.Text returns the selected item's value, so Col1 stores the
                    ' client id rather than the displayed name, and Col5 likewise stores the
                    ' room-type value.
                    dtCurrentTable.Rows(i - 1)("Col1") = lstHuespedID.Text
                    dtCurrentTable.Rows(i - 1)("Col2") = txtEmailPaxID.Text
                    dtCurrentTable.Rows(i - 1)("Col3") = txtCodEmpleadoID.Text
                    dtCurrentTable.Rows(i - 1)("Col4") = txtCcID.Text
                    dtCurrentTable.Rows(i - 1)("Col5") = lstTipoHabtID.Text
                    dtCurrentTable.Rows(i - 1)("Col6") = hdf_idClntID.Value
                    rowIndex += 1
                Next

                dtCurrentTable.Rows.Add(drCurrentRow)
                ViewState("CurrentTable") = dtCurrentTable

                grvHuespedID.DataSource = dtCurrentTable
                grvHuespedID.DataBind()
            End If
        Else
        End If
        ' Also runs when no table is stored, in which case it does nothing.
        SetPreviousData()
    End Sub

    ''' <summary>
    ''' Pushes each table row's Col1 to Col6 back into the controls of the grid row at the same
    ''' index. This re-selects the guest and room type by value after a rebind has refilled the
    ''' lists.
    ''' </summary>
    Private Sub SetPreviousData()

        Dim rowIndex As Integer = 0

        If ViewState("CurrentTable") IsNot Nothing Then
            Dim dt As DataTable = DirectCast(ViewState("CurrentTable"), DataTable)
            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1

                    Dim lstHuespedID As DropDownList = DirectCast(grvHuespedID.Rows(rowIndex).Cells(1).FindControl("lstHuespedID"), DropDownList)
                    Dim txtEmailPaxID As TextBox = DirectCast(grvHuespedID.Rows(rowIndex).Cells(2).FindControl("txtEmailPaxID"), TextBox)
                    Dim txtCodEmpleadoID As TextBox = DirectCast(grvHuespedID.Rows(rowIndex).Cells(3).FindControl("txtCodEmpleadoID"), TextBox)
                    Dim txtCcID As TextBox = DirectCast(grvHuespedID.Rows(rowIndex).Cells(4).FindControl("txtCcID"), TextBox)
                    Dim lstTipoHabtID As DropDownList = DirectCast(grvHuespedID.Rows(rowIndex).Cells(5).FindControl("lstTipoHabtID"), DropDownList)
                    Dim hdf_idClntID As HiddenField = DirectCast(grvHuespedID.Rows(rowIndex).Cells(6).FindControl("hdf_idClntID"), HiddenField)

                    lstHuespedID.Text = dt.Rows(i)("Col1").ToString()
                    txtEmailPaxID.Text = dt.Rows(i)("Col2").ToString()
                    txtCodEmpleadoID.Text = dt.Rows(i)("Col3").ToString()
                    txtCcID.Text = dt.Rows(i)("Col4").ToString()
                    lstTipoHabtID.SelectedValue = dt.Rows(i)("Col5").ToString()
                    hdf_idClntID.Value = dt.Rows(i)("Col6").ToString()

                    rowIndex += 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Captures the current grid inputs into the ViewState table, like the first half of AddNewRow,
    ''' but adds no row. The new DataRow it creates is never added.
    ''' </summary>
    Private Sub SetRowData()
        Dim rowIndex As Integer = 0
        If ViewState("CurrentTable") IsNot Nothing Then
            Dim dtCurrentTable As DataTable = DirectCast(ViewState("CurrentTable"), DataTable)
            Dim drCurrentRow As DataRow = Nothing
            If dtCurrentTable.Rows.Count > 0 Then
                For i As Integer = 1 To dtCurrentTable.Rows.Count
                    Dim lstHuespedID As DropDownList = DirectCast(grvHuespedID.Rows(rowIndex).Cells(1).FindControl("lstHuespedID"), DropDownList)
                    Dim txtEmailPaxID As TextBox = DirectCast(grvHuespedID.Rows(rowIndex).Cells(2).FindControl("txtEmailPaxID"), TextBox)
                    Dim txtCodEmpleadoID As TextBox = DirectCast(grvHuespedID.Rows(rowIndex).Cells(3).FindControl("txtCodEmpleadoID"), TextBox)
                    Dim txtCcID As TextBox = DirectCast(grvHuespedID.Rows(rowIndex).Cells(4).FindControl("txtCcID"), TextBox)
                    Dim lstTipoHabtID As DropDownList = DirectCast(grvHuespedID.Rows(rowIndex).Cells(5).FindControl("lstTipoHabtID"), DropDownList)
                    Dim hdf_idClntID As HiddenField = DirectCast(grvHuespedID.Rows(rowIndex).Cells(6).FindControl("hdf_idClntID"), HiddenField)

                    drCurrentRow = dtCurrentTable.NewRow()
                    drCurrentRow("RowNumber") = i + 1

                    dtCurrentTable.Rows(i - 1)("Col1") = lstHuespedID.Text
                    dtCurrentTable.Rows(i - 1)("Col2") = txtEmailPaxID.Text
                    dtCurrentTable.Rows(i - 1)("Col3") = txtCodEmpleadoID.Text
                    dtCurrentTable.Rows(i - 1)("Col4") = txtCcID.Text
                    dtCurrentTable.Rows(i - 1)("Col5") = lstTipoHabtID.Text
                    dtCurrentTable.Rows(i - 1)("Col6") = hdf_idClntID.Value
                    rowIndex += 1
                Next
                ViewState("CurrentTable") = dtCurrentTable
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Reloads the hotels for the newly chosen city in whichever mode is currently checked.
    ''' </summary>
    Private Sub lstCiudadxHotelID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCiudadxHotelID.SelectedIndexChanged
        Llenar_HotelxCiudad(chkNcnalID.Checked, chkIntrnalID.Checked, lstCiudadxHotelID.SelectedValue.ToString)
    End Sub

    ''' <summary>
    ''' Saves the inputs first so the rows that remain keep their edits. It then removes the table
    ''' row at e.RowIndex, which matches because the grid is bound one-to-one to the table, and
    ''' rebinds. When only one row exists nothing happens, so the grid never becomes empty.
    ''' Renumbering changes only the displayed cell 0 text; the RowNumber column keeps its old
    ''' values.
    ''' </summary>
    Protected Sub grvHuespedID_RowDeleting(sender As Object, e As GridViewDeleteEventArgs)
        'Setting previous data
        SetRowData()

        Dim rowIndex As Integer
        Dim dr As DataRow

        If ViewState("CurrentTable") IsNot Nothing Then
            Dim dt As DataTable = DirectCast(ViewState("CurrentTable"), DataTable)
            dr = Nothing

            rowIndex = e.RowIndex
            If dt.Rows.Count > 1 Then
                dt.Rows.Remove(dt.Rows(rowIndex))
                dr = dt.NewRow()
                ViewState("CurrentTable") = dt
                grvHuespedID.DataSource = dt
                grvHuespedID.DataBind()

                For i As Integer = 0 To grvHuespedID.Rows.Count - 1
                    grvHuespedID.Rows(i).Cells(0).Text = Convert.ToString(i + 1)
                Next

                'Set Previous Data on Postbacks
                SetPreviousData()
            End If
        End If
    End Sub

    Protected Sub grvHuespedID_RowCommand(sender As Object, e As GridViewCommandEventArgs)
    End Sub

    ''' <summary>
    ''' Runs for every bound data row, so both queries repeat once per guest row on each bind. The
    ''' guest dropdown gets client ids as values and full names as text, plus a "Selecciona..."
    ''' placeholder whose value equals its text. The room-type list is filled only when the client
    ''' list is non-empty.
    ''' </summary>
    Protected Sub grvHuespedID_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs)

        If (e.Row.RowType = DataControlRowType.DataRow) Then
            ' The instance exists only to call listarClientes.
            Dim objHuespedes As New Clientes()
            Dim lstHuesped As List(Of Clientes)

            lstHuesped = objHuespedes.listarClientes(Session.Item("_ses_userIdCorp"), 0)

            If lstHuesped IsNot Nothing Then
                If lstHuesped.Count > 0 Then

                    Dim lstHuespedID As DropDownList = DirectCast(e.Row.FindControl("lstHuespedID"), DropDownList)
                    Dim txtEmailPaxID As TextBox = DirectCast(e.Row.FindControl("txtEmailPaxID"), TextBox)
                    Dim txtCodEmpleadoID As TextBox = DirectCast(e.Row.FindControl("txtCodEmpleadoID"), TextBox)
                    Dim txtCcID As TextBox = DirectCast(e.Row.FindControl("txtCcID"), TextBox)
                    Dim hdf_idClntID As HiddenField = DirectCast(e.Row.FindControl("hdf_idClntID"), HiddenField)

                    lstHuespedID.DataSource = lstHuesped
                    lstHuespedID.DataTextField = "str_fullName"
                    lstHuespedID.DataValueField = "id"
                    lstHuespedID.DataBind()
                    ' The guest placeholder reads "Selecciona...", unlike the "Seleccione..."
                    ' placeholder of the room-type list.
                    lstHuespedID.Items.Insert(0, New ListItem("Selecciona..."))

                    Dim tbl As DataTable = Nothing
                    tbl = objRequest.ListarTipoHabitacion()
                    If tbl IsNot Nothing Then
                        Dim lstTipoHabtID As DropDownList = DirectCast(e.Row.FindControl("lstTipoHabtID"), DropDownList)
                        If tbl.Rows.Count > 0 Then
                            lstTipoHabtID.DataSource = tbl
                            lstTipoHabtID.DataValueField = "id"
                            lstTipoHabtID.DataTextField = "Tipo_Habitacion"
                            lstTipoHabtID.DataBind()
                            lstTipoHabtID.Items.Insert(0, "Seleccione...")
                        Else
                            ' With an empty room-type table the list holds only "N/A", which
                            ' becomes the value Cargar_Huespedes sends if that item is not at
                            ' index 0.
                            lstTipoHabtID.Items.Insert(0, "N/A")
                        End If

                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the guest dropdown of every row: NamingContainer yields the row the
    ''' changed dropdown lives in, and only that row's fields are filled. The hidden client id set
    ''' here is what Cargar_Huespedes later sends. If no client comes back, the fields keep their
    ''' previous values.
    ''' </summary>
    Protected Sub lstHuespedID_SelectedIndexChanged(sender As Object, e As EventArgs)

        Dim objRow As GridViewRow = DirectCast(DirectCast(sender, System.Web.UI.Control).NamingContainer, GridViewRow)

        Dim txtEmailPaxID As TextBox = DirectCast(objRow.FindControl("txtEmailPaxID"), TextBox)
        Dim txtCodEmpleadoID As TextBox = DirectCast(objRow.FindControl("txtCodEmpleadoID"), TextBox)
        Dim txtCcID As TextBox = DirectCast(objRow.FindControl("txtCcID"), TextBox)
        Dim hdf_idClntID As HiddenField = DirectCast(objRow.FindControl("hdf_idClntID"), HiddenField)
        Dim lstHuesped As List(Of Clientes)
        Dim objHuespedes As New Clientes()

        Try
            ' sender.Text is the selected client id. Picking the "Selecciona..." placeholder makes
            ' CInt throw into the Catch, which empties the row's fields. Only the first returned
            ' client is used.
            lstHuesped = objHuespedes.listarClientes(0, CInt(sender.text.ToString))
            If lstHuesped.Count > 0 Then
                txtEmailPaxID.Text = lstHuesped(0).str_emailCorp_1.ToString
                txtCodEmpleadoID.Text = lstHuesped(0).str_codEmpleado.ToString
                txtCcID.Text = lstHuesped(0).str_ccEmpleado.ToString
                hdf_idClntID.Value = lstHuesped(0).id.ToString
            End If

        Catch ex As Exception
            txtEmailPaxID.Text = ""
            txtCodEmpleadoID.Text = ""
            txtCcID.Text = ""
            hdf_idClntID.Value = ""
        End Try

    End Sub

    ''' <summary>
    ''' Adds a blank guest row while keeping the values already entered.
    ''' </summary>
    Protected Sub btnAdHuespedID_Click(sender As Object, e As EventArgs)
        AddNewRow()
    End Sub

    ''' <summary>
    ''' Acts only when the box becomes checked. It locks this box, unlocks and clears the
    ''' international one, and reloads cities and hotels; with no placeholder in national mode, the
    ''' first city's hotels are shown.
    ''' </summary>
    Private Sub chkNcnalID_CheckedChanged(sender As Object, e As EventArgs) Handles chkNcnalID.CheckedChanged

        If chkNcnalID.Checked = True Then
            chkNcnalID.Enabled = False
            chkIntrnalID.Enabled = True
            chkIntrnalID.Checked = False

            Listar_Ciudad(True)
            Llenar_HotelxCiudad(chkNcnalID.Checked, chkIntrnalID.Checked, lstCiudadxHotelID.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the national handler. After the international city list is bound, the selected
    ''' city is the placeholder's empty value, so the hotel list is requested with an empty city.
    ''' </summary>
    Private Sub chkIntrnalID_CheckedChanged(sender As Object, e As EventArgs) Handles chkIntrnalID.CheckedChanged
        If chkIntrnalID.Checked = True Then
            chkIntrnalID.Enabled = False
            chkNcnalID.Enabled = True
            chkNcnalID.Checked = False

            Listar_Ciudad(False, True)
            Llenar_HotelxCiudad(chkNcnalID.Checked, chkIntrnalID.Checked, lstCiudadxHotelID.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Validates the form in a fixed order and stops at the first failure, showing a single alert.
    ''' It then registers the request. Any exception anywhere, such as an unparsable date, ends in
    ''' the generic error alert.
    ''' </summary>
    Public Sub Registro_VerificarDatos()
        Try
            Dim intCantHspds As Integer = 0
            Dim intCiclo As Integer = 0
            Dim bitNcnal As Boolean = chkNcnalID.Checked
            Dim bitIntrnal As Boolean = chkIntrnalID.Checked
            Dim intReturnReg As Integer
            Dim strLastID As String
            Dim strCiudad As String = lstCiudadxHotelID.SelectedValue
            ' Index 0 is the hotel placeholder and becomes 0; otherwise the selected id string is
            ' converted to Integer through IIf's Object result. An empty hotel list gives index -1
            ' and an empty value, whose conversion throws into the Catch.
            Dim intHotel As Integer = IIf(lstHotelxCiudadID.SelectedIndex = 0, 0, lstHotelxCiudadID.SelectedValue)
            Dim dtCheckin As String
            Dim dtCheckout As String
            Dim strHuesped As String
            Dim strTipoTransaccin As String
            Dim intIdCorpID As Integer
            Dim strUsrRegistro As String
            Dim intIdCliente As Integer
            Dim strAdicionales As String
            Dim strObservaciones As String

            dtCheckin = date_from.Value
            dtCheckout = date_to.Value
            strHuesped = Nothing
            strAdicionales = Nothing

            ' A missing corporate id in the session becomes 0, which the first check below
            ' rejects.
            intIdCorpID = IIf(Session.Item("_ses_userIdCorp") = Nothing, 0, Session.Item("_ses_userIdCorp"))
            strUsrRegistro = Session.Item("_ses_userRegistro")
            intIdCliente = Session.Item("_ses_userIdCliente")
            strTipoTransaccin = Nothing
            strObservaciones = txtObservacionesID.InnerText

            If intIdCorpID = 0 Then
                FillAlerts(TIPO_ALERTS.FALLA, "No se obtuvo la información de la corporativa. Por favor contacte al administrador del sistema.")
                Exit Sub
            End If

            If chkIntrnalID.Checked = False And chkNcnalID.Checked = False Then
                FillAlerts(TIPO_ALERTS.FALLA, "Debe seleccionar el tipo de Hospedaje.")
                Exit Sub
            End If

            If lstCiudadxHotelID.SelectedValue = Nothing Or lstCiudadxHotelID.SelectedValue = "" Then
                FillAlerts(TIPO_ALERTS.FALLA, "Debe seleccionar la ciudad destino.")
                Exit Sub
            End If

            If date_from.Value = "" Or date_from.Value = Nothing Then
                FillAlerts(TIPO_ALERTS.FALLA, "Debe llenar el checkin.")
                Exit Sub
            End If

            If date_to.Value = "" Or date_to.Value = Nothing Then
                FillAlerts(TIPO_ALERTS.FALLA, "Debe llenar el checkOut.")
                Exit Sub
            End If


            ' CDate parses both strings with the current culture. Only a check-in later than
            ' check-out is rejected, so a same-day stay passes.
            If CDate(date_from.Value) > CDate(date_to.Value) Then
                FillAlerts(TIPO_ALERTS.FALLA, "La fecha checkin no puede ser mayor a la fecha checkout.")
                Exit Sub
            End If

            ' intCantHspds comes back as the guest row count, so the check below on 0 means no guest
            ' rows.
            strHuesped = Cargar_Huespedes(intCantHspds)

            If strHuesped = "" Or strHuesped = Nothing Then
                FillAlerts(TIPO_ALERTS.FALLA, "Hubo un problema cargando los huéspedes. Por favor contacte al administrador del sistema.")
                Exit Sub
            End If

            If intCantHspds = 0 Then
                FillAlerts(TIPO_ALERTS.FALLA, "Hubo un problema cargando los huéspedes. Por favor contacte al administrador del sistema.")
                Exit Sub
            End If

            ' strAdicionales stays Nothing when no add-on is checked.
            strAdicionales = Cargar_Adicionales(intCiclo)

            intReturnReg = -1
            strLastID = "0"
            intReturnReg = objRequest.Registrar_Solicitud_HTL(intIdCorpID, dtCheckin, dtCheckout, intCantHspds, strHuesped, strUsrRegistro, intIdCliente, strLastID,
                                                              intHotel, bitNcnal, bitIntrnal, strTipoTransaccin, strObservaciones, 0, strAdicionales, strCiudad)

            ' strLastID is read after the call as the request id for the email and the
            ' confirmation link.
            If intReturnReg >= 0 Then
                ' A positive id leads to the confirmation page with that id in the query string.
                ' Otherwise the mail is still sent and a success alert is shown instead.
                If CInt(strLastID) > 0 Then
                    EnviarCorreo(strLastID, TIPO_MAIL.REG_SOLCT, "Hospedaje")
                    Response.Redirect("reserva_confirm.aspx?is=" & strLastID)
                Else
                    EnviarCorreo(strLastID, TIPO_MAIL.REG_SOLCT, "Hospedaje")
                    FillAlerts(TIPO_ALERTS.EXITO, "Registro exitoso")
                End If
            Else
                ' A negative return from the registration call is treated as failure.
                FillAlerts(TIPO_ALERTS.FALLA, "Hubo un error en el registro de la solicitud. Por favor contacte al administrador del sistema.")
                Exit Sub
            End If

        Catch ex As Exception
            FillAlerts(TIPO_ALERTS.FALLA, "Hubo un error en el registro de la solicitud. Por favor contacte al administrador del sistema.")
        End Try
    End Sub

    ''' <summary>
    ''' Builds one "clientId-roomTypeId" pair per guest row, joined by commas, read from the live
    ''' grid controls. Room type 0 is used when the placeholder at index 0 is selected. For example,
    ''' client 15 with room 2 plus client 8 with no room chosen gives "15-2,8-0". The ByRef count is
    ''' set to the table's row count. When the table is missing or empty, it returns Nothing with a
    ''' count of 0.
    ''' </summary>
    Public Function Cargar_Huespedes(ByRef intCantHspds As Integer) As String
        Dim intCantRow As Integer = 0
        Dim strHuespedes As String = Nothing
        Dim incCiclo As Integer = 0
        If ViewState("CurrentTable") IsNot Nothing Then
            Dim dtCurrentTable As DataTable = DirectCast(ViewState("CurrentTable"), DataTable)
            If dtCurrentTable.Rows.Count > 0 Then
                intCantRow = dtCurrentTable.Rows.Count
                For i As Integer = 1 To dtCurrentTable.Rows.Count
                    Dim hdf_idClntID As HiddenField = DirectCast(grvHuespedID.Rows(incCiclo).Cells(6).FindControl("hdf_idClntID"), HiddenField)
                    Dim lstTipoHabtID As DropDownList = DirectCast(grvHuespedID.Rows(incCiclo).Cells(5).FindControl("lstTipoHabtID"), DropDownList)

                    ' The last row gets no trailing comma, so the result has exactly count - 1
                    ' commas.
                    If i = dtCurrentTable.Rows.Count Then
                        ' A row with no client chosen has an empty hidden field, giving a pair
                        ' such as "-2".
                        strHuespedes = strHuespedes & hdf_idClntID.Value & "-" & IIf(lstTipoHabtID.SelectedIndex = 0, 0, lstTipoHabtID.SelectedValue)
                    Else
                        strHuespedes = strHuespedes & hdf_idClntID.Value & "-" & IIf(lstTipoHabtID.SelectedIndex = 0, 0, lstTipoHabtID.SelectedValue) & ","
                    End If
                    incCiclo = incCiclo + 1
                Next
                intCantHspds = intCantRow

                Return strHuespedes

            Else
                intCantHspds = intCantRow
                Return Nothing
            End If
        Else
            intCantHspds = intCantRow
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Joins the values of the checked add-on boxes, in order 1 to 6, with commas and trims the
    ''' trailing comma. For example, boxes 2 and 5 holding values 3 and 7 give "3,7". When nothing
    ''' is checked it returns Nothing.
    ''' </summary>
    Public Function Cargar_Adicionales(ByRef intCantAdc As Object) As String
        Dim strAdicionales As String = Nothing
        Dim ciclo As Integer = 0
        If chk_adc01ID.Checked = True Then
            strAdicionales = strAdicionales & chk_adc01ID.Value & ","
            ciclo = ciclo + 1
        End If

        If chk_adc02ID.Checked = True Then
            strAdicionales = strAdicionales & chk_adc02ID.Value & ","
            ciclo = ciclo + 1
        End If

        If chk_adc03ID.Checked = True Then
            strAdicionales = strAdicionales & chk_adc03ID.Value & ","
            ciclo = ciclo + 1
        End If

        If chk_adc04ID.Checked = True Then
            strAdicionales = strAdicionales & chk_adc04ID.Value & ","
            ciclo = ciclo + 1
        End If

        If chk_adc05ID.Checked = True Then
            strAdicionales = strAdicionales & chk_adc05ID.Value & ","
            ciclo = ciclo + 1
        End If

        If chk_adc06ID.Checked = True Then
            strAdicionales = strAdicionales & chk_adc06ID.Value & ","
            ciclo = ciclo + 1
        End If

        If strAdicionales IsNot Nothing Then
            strAdicionales = strAdicionales.TrimEnd(",")
            Return strAdicionales
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Submit button; all validation and registration happen in Registro_VerificarDatos.
    ''' </summary>
    Private Sub btnRegSlctdID_ServerClick(sender As Object, e As EventArgs) Handles btnRegSlctdID.ServerClick
        Registro_VerificarDatos()
    End Sub

    ''' <summary>
    ''' Sends the request mail for the given id and mail type. The recipients are the user's two
    ''' session emails joined by ";". The user's full name and the request-type label are also
    ''' passed to Enviar_Correo, and its result is stored in bitEnviado.
    ''' </summary>
    Public Sub EnviarCorreo(ByVal idSolicitud As String, ByVal intTipoMail As Integer, Optional ByVal strTipoSolctd As String = Nothing)


        Dim strMailST As String = Nothing
        Dim strMailRT As String = Nothing
        Dim strMailCC As String = Nothing
        Dim strAsunto As String = Nothing
        Dim bitEnviado As Boolean = False

        strMailRT = "usuario.uno@agencia.example"
        strMailST = Session.Item("_ses_userEmail1") & ";" & Session.Item("_ses_userEmail2")
        strMailCC = "usuario.uno@agencia.example;usuario.dos@agencia.example"
        strAsunto = "Sistema de Servicios QVTA - Registro de solicitud Hospedaje"

        bitEnviado = objFuntions.Enviar_Correo(idSolicitud, strMailST, intTipoMail, Nothing, Session.Item("_ses_userFullName").ToString, strTipoSolctd)

    End Sub

End Class
