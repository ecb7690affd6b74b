Imports System.Data
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.WebService
Imports System.Web.Services.WebMethodAttribute
Imports System.Web.Script.Services
Imports System.Web.Script.Serialization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class solicitud1
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared by the list-filling methods, the seat-type lookup in RowDataBound and the final
    ''' Registrar_SolicitudTkt call, so every data access for the page's master lists goes through
    ''' this one instance per request.
    ''' </summary>
    Dim objRequest As New Request
    ''' <summary>
    ''' Used in two places: FillAlerts gets the alert markup from it, and EnviarCorreo sends the
    ''' notification mail through it.
    ''' </summary>
    Dim objFuntions As New Funciones

    ''' <summary>
    ''' Nothing runs until the session login flag is True. Controls are filled only on the first
    ''' GET. On postbacks they are left alone, so view state keeps the user's selections and the
    ''' CurrentTable grid data.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("_ses_userBitLogin") = True Then
            If IsPostBack Then

            Else
                CargaVariables()
            End If
        Else
            ' Response.Redirect with its default endResponse ends the request here, so no page
            ' event handlers run for a user without a session.
            Response.Redirect("~/Account/login.aspx")
        End If
    End Sub


    ''' <summary>
    ''' FirstGridViewRow must run before any grid handler, because AddNewRow, SetRowData,
    ''' SetPreviousData and the Cargar_ functions all read ViewState("CurrentTable") and the grid
    ''' rows it produces. chk_adc02ID is checked by default before ListarAdicionales gives it its
    ''' value.
    ''' </summary>
    Sub CargaVariables()
        chk_adc02ID.Checked = True
        Cargar_InfoSolicitanteCorp()
        plhAlert.Visible = False
        inpIdaVltaNacID.Checked = True
        ListarClaseVuelos()
        ListarAerolineas()
        ListarMotivoViaje()
        ListarAdicionales()
        FirstGridViewRow()
    End Sub

    Sub Cargar_InfoSolicitanteCorp()
        Dim strNombre As String = Nothing
        strNombre = Session("_ses_userFullName").ToString()
        ' An empty name or Nothing shows "N/A". The session entry itself must exist, since
        ' ToString is called on it first.
        lnk_SolicitanteCorpID.InnerText = IIf(strNombre = "" Or strNombre = Nothing, "N/A", strNombre)
    End Sub

    ''' <summary>
    ''' Each call adds another Literal to plhAlert, so alerts accumulate within one request. In
    ''' practice one shows, because every validation failure exits right after calling this.
    ''' </summary>
    Sub FillAlerts(intTipoAlert As Integer, strMensaje As String)
        With plhAlert.Controls
            Dim ltrMensaje As New Literal()
            ltrMensaje.Text = objFuntions.Alerts(intTipoAlert, strMensaje)
            .Add(ltrMensaje)
        End With
        plhAlert.Visible = True
    End Sub

    ''' <summary>
    ''' Binds the list and then inserts a placeholder at index 0. That placeholder is why
    ''' Registro_VerificarDatos maps SelectedIndex 0 to 0. With an empty table the list holds only
    ''' "N/A". With Nothing the list is left as it was.
    ''' </summary>
    Sub ListarAerolineas(Optional id As Integer = 0)
        Dim dtDataMaster As DataTable = Nothing
        ' The id parameter is not used; 0 is always passed.
        dtDataMaster = objRequest.ListarAerolineas(0)
        If dtDataMaster IsNot Nothing Then
            If dtDataMaster.Rows.Count > 0 Then
                lstLaID.Items.Clear()
                lstLaID.DataSource = dtDataMaster
                lstLaID.DataValueField = "ID_Aerolinea"
                lstLaID.DataTextField = "Descripcion"
                lstLaID.DataBind()
                lstLaID.Items.Insert(0, "Seleccione...")
            Else
                lstLaID.Items.Insert(0, "N/A")
            End If
        End If
    End Sub

    ''' <summary>
    ''' A static page method, so it can be called from client script without a page instance. It
    ''' therefore has no access to the page's controls or instance fields.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function GetAeropuertos(ByVal prefix As String) As String()
        Dim aeropuertos As New List(Of String)
        Using conn As New SqlConnection()
            conn.ConnectionString = ConfigurationManager.ConnectionStrings("dbserver-NORTERIO_FV").ConnectionString
            Using cmd As New SqlCommand()
                ' Prefix match on the city through a parameter. For example, "Lim" matches every
                ' city starting with "Lim", and an empty prefix matches all rows. Any LIKE
                ' wildcard characters in the prefix are still interpreted by SQL Server.
                cmd.CommandText = "SELECT *,Pais + ' ' + Ciudad + ', ' + NombreAeropuerto AS Name FROM QVTAG.dbo.QV_Aeropuertos WHERE Ciudad like @SEARCHTEXT + '%' "
                cmd.Parameters.AddWithValue("@SEARCHTEXT", prefix)
                cmd.Connection = conn
                conn.Open()
                Using sdr As SqlDataReader = cmd.ExecuteReader()
                    While sdr.Read()
                        ' Each entry is the display name, a hyphen and the airport code. For
                        ' example, name "Peru Lima, Aeropuerto" with code "LIM" gives "Peru Lima,
                        ' Aeropuerto-LIM". A name that itself contains hyphens makes only the text
                        ' after the last hyphen the code.
                        aeropuertos.Add(String.Format("{0}-{1}", sdr("Name"), sdr("Id_CodAeropuerto")))
                    End While
                End Using
                conn.Close()
            End Using
        End Using
        Return aeropuertos.ToArray()
    End Function

    ''' <summary>
    ''' Same bind-plus-placeholder pattern as ListarAerolineas, so index 0 again means no selection.
    ''' </summary>
    Sub ListarClaseVuelos()
        Dim dtDataMaster As DataTable = Nothing
        dtDataMaster = objRequest.ListarClaseVuelos()
        If dtDataMaster IsNot Nothing Then
            If dtDataMaster.Rows.Count > 0 Then
                lstClaseID.Items.Clear()
                lstClaseID.DataSource = dtDataMaster
                lstClaseID.DataValueField = "Id_ClaseVuelo"
                lstClaseID.DataTextField = "Descripcion"
                lstClaseID.DataBind()
                lstClaseID.Items.Insert(0, "Seleccione...")
            Else
                lstClaseID.Items.Insert(0, "N/A")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for trip reasons; Registro_VerificarDatos turns index 0 into motive 0.
    ''' </summary>
    Sub ListarMotivoViaje()
        Dim dtDataMaster As DataTable = Nothing
        dtDataMaster = objRequest.ListarMotivoViaje()
        If dtDataMaster IsNot Nothing Then
            If dtDataMaster.Rows.Count > 0 Then
                lstMotivoFlightID.Items.Clear()
                lstMotivoFlightID.DataSource = dtDataMaster
                lstMotivoFlightID.DataValueField = "Id_MotivoViaje"
                lstMotivoFlightID.DataTextField = "Descripcion"
                lstMotivoFlightID.DataBind()
                lstMotivoFlightID.Items.Insert(0, "Seleccione...")
            Else
                lstMotivoFlightID.Items.Insert(0, "N/A")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps table rows by position onto fixed label/checkbox pairs: column 0 becomes the checkbox
    ''' value and column 1 the label text. For example, with 5 rows, rows 0–2 fill adc01–adc03, row
    ''' 3 is consumed by Case 4 without assignment, and row 4 fills adc05. Rows beyond the sixth are
    ''' ignored.
    ''' </summary>
    Sub ListarAdicionales()
        Dim intIterarAdds As Integer = 0
        Dim dtDataMaster As DataTable = Nothing
        ' The arguments 2, False, False are passed through unchanged to the request layer.
        dtDataMaster = objRequest.ListarAdicionales(2, False, False)
        If dtDataMaster IsNot Nothing Then
            If dtDataMaster.Rows.Count > 0 Then
                For i As Integer = 1 To dtDataMaster.Rows.Count
                    Select Case i
                        Case 1
                            lblchk01.InnerText = dtDataMaster.Rows(intIterarAdds)(1).ToString()
                            chk_adc01ID.Value = dtDataMaster.Rows(intIterarAdds)(0).ToString()
                        Case 2
                            lblchk02.InnerText = dtDataMaster.Rows(intIterarAdds)(1).ToString()
                            chk_adc02ID.Value = dtDataMaster.Rows(intIterarAdds)(0).ToString()
                        Case 3
                            lblchk03.InnerText = dtDataMaster.Rows(intIterarAdds)(1).ToString()
                            chk_adc03ID.Value = dtDataMaster.Rows(intIterarAdds)(0).ToString()
                        Case 4

                        Case 5
                            lblchk05.InnerText = dtDataMaster.Rows(intIterarAdds)(1).ToString()
                            chk_adc05ID.Value = dtDataMaster.Rows(intIterarAdds)(0).ToString()
                        Case 6
                            lblchk06.InnerText = dtDataMaster.Rows(intIterarAdds)(1).ToString()
                            chk_adc06ID.Value = dtDataMaster.Rows(intIterarAdds)(0).ToString()
                    End Select

                    ' Incremented for every i, including Case 4, so it always equals i - 1.
                    intIterarAdds += 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the whole ViewState, including CurrentTable, which the grid-row methods depend on. It
    ''' then binds the grid to a client list and keeps a second fetched copy in Tb_PaxCorp. Any
    ''' exception is swallowed, leaving the grid empty.
    ''' </summary>
    Sub LlenarGrvPaxCupos(Optional intReserva As Integer = 0)
        Me.ViewState.Clear()
        grvPaxID.DataSource = Nothing
        grvPaxID.DataBind()

        Dim objClientes As New Clientes()

        Try
            grvPaxID.DataSource = objClientes.listarClientes(0, 0)
            grvPaxID.DataBind()
            If grvPaxID.Rows.Count > 0 Then
                Me.ViewState("Tb_PaxCorp") = objClientes.listarClientes(0, 0)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order. The first failing check shows one alert and exits. Only
    ''' after all checks pass does it build the comma-joined passenger, extras and seat strings and
    ''' call Registrar_SolicitudTkt. Any exception along the way becomes the generic
    ''' registration-failure alert.
    ''' </summary>
    Sub Registro_VerificarDatos()
        Try
            ' CInt on a non-numeric selection throws and lands in the Catch at the bottom.
            Dim intTypeID As Integer = CInt(lstTipoID.SelectedValue)
            Dim ideNacID As Boolean = inpIdaNacID.Checked
            Dim idaVlta_NacID As Boolean = inpIdaVltaNacID.Checked
            ' Kept as Object, so the later comparisons are late-bound. An empty value equals
            ' Nothing and short-circuits the OrElse before the numeric comparison with 0. A
            ' non-numeric value throws on that comparison and ends in the generic error alert.
            Dim intOrgnID As Object = hfCdadOrgnID.Value
            Dim intDstnoID As Object = hfCdadDstnID.Value
            Dim fecIda As String = inpFecIdaNacID.Value
            Dim fecVlta As String = inpFecVltaNacID.Value
            ' IIf evaluates both branches; the placeholder at index 0 yields 0, otherwise
            ' SelectedValue is converted to Integer implicitly.
            Dim intClaseID As Integer = IIf(lstClaseID.SelectedIndex = 0, 0, lstClaseID.SelectedValue)
            Dim intLaID As Integer = IIf(lstLaID.SelectedIndex = 0, 0, lstLaID.SelectedValue)
            Dim intMotivoFlightID As Integer = IIf(lstMotivoFlightID.SelectedIndex = 0, 0, lstMotivoFlightID.SelectedValue)
            Dim strObservID As String = txtObservID.Value
            ' CInt of a missing session entry gives 0, which the check further down rejects.
            Dim intIdUser As Integer = CInt(Session("_ses_userIdCliente"))
            Dim intCantPax As Integer = 0
            Dim intCantAdcID As Integer = 0
            Dim strPaxCodigos As String = Nothing
            Dim strAdcModels As String = Nothing
            Dim intIdCorpID As Integer = CInt(Session("_ses_userIdCorp"))
            Dim strRegistro As String = Session("_ses_userRegistro")
            Dim strAsientos As String = Nothing
            ' For an Integer, comparing to Nothing is the same as comparing to 0.
            If intTypeID = 0 Or intTypeID = Nothing Then
                FillAlerts(TIPO_ALERTS.FALLA, "Debe seleccionar el tipo de vuelo.")
                Exit Sub
            End If

            If intOrgnID = Nothing OrElse intOrgnID = 0 Then
                FillAlerts(TIPO_ALERTS.FALLA, "Debe seleccionar el lugar de origen.")
                Exit Sub
            End If

            If intDstnoID = Nothing OrElse intDstnoID = 0 Then
                FillAlerts(TIPO_ALERTS.FALLA, "Debe seleccionar el lugar de destino.")
                Exit Sub
            End If

            ' Origin and destination are compared as values. For example, both hidden fields
            ' holding "12" is rejected.
            If intOrgnID = intDstnoID Then
                FillAlerts(TIPO_ALERTS.FALLA, "El origen y el destino no pueden ser el mismo.")
                Exit Sub
            End If

            ' Only a round trip needs both dates, and the return may not be earlier than
            ' departure. CDate parses with the current culture. A same-day return passes, and an
            ' unparseable date throws into the generic alert.
            If inpIdaVltaNacID.Checked = True Then
                If fecIda = "" Or fecIda = Nothing Then
                    FillAlerts(TIPO_ALERTS.FALLA, "Debe seleccionar una fecha de ida.")
                    Exit Sub
                End If
                If fecVlta = "" Or fecVlta = Nothing Then
                    FillAlerts(TIPO_ALERTS.FALLA, "Debe seleccionar una fecha de regreso.")
                    Exit Sub
                End If
                If CDate(fecVlta) < CDate(fecIda) Then
                    FillAlerts(TIPO_ALERTS.FALLA, "La fecha de vuelta no puede ser anterior a la fecha de ida.")
                    Exit Sub
                End If
            End If

            ' Repeated outside the round-trip block so that one-way requests also require a
            ' departure date.
            If fecIda = "" Or fecIda = Nothing Then
                FillAlerts(TIPO_ALERTS.FALLA, "Debe seleccionar una fecha de ida.")
                Exit Sub
            End If

            If intIdUser = Nothing Or intIdUser = 0 Then
                FillAlerts(TIPO_ALERTS.FALLA, "No se obtuvo la información del solicitante. Por favor contacte al administador del sistema.")
                Exit Sub
            Else
                ' Extras are read before passengers. Both counts come back through the ByRef
                ' arguments.
                strAdcModels = Cargar_Adicionales(intCantAdcID)
                strPaxCodigos = Cargar_Pasajeros(intCantPax)
            End If

            ' Nothing here means CurrentTable was missing or empty. A grid whose hidden ids are
            ' all blank still passes. For example, three rows with blank ids give ",," and are not
            ' rejected.
            If strPaxCodigos = "" Or strPaxCodigos = Nothing Then
                FillAlerts(TIPO_ALERTS.FALLA, "No se registraron los pasajeros asociados a la solicitud. Por favor contacte al administrador del sistema.")
                Exit Sub
            Else
                ' Seat pairs are built only once at least one passenger row exists.
                strAsientos = Cargar_AsientosxPasajeros()
            End If


            Dim intReturnReg As Integer = -1
            Dim strLastID As String = "0"

            ' Arguments are positional, so their order must match Registrar_SolicitudTkt's
            ' parameter list exactly. strLastID starts as "0" and is tested afterwards as the new
            ' request's id.
            intReturnReg = objRequest.Registrar_SolicitudTkt(intIdCorpID, intOrgnID, fecIda, intLaID, intTypeID, strPaxCodigos, strRegistro, intIdUser, strLastID,
                                                             intDstnoID, fecVlta, intClaseID, intCantPax, ideNacID, idaVlta_NacID, intMotivoFlightID, strObservID,
                                                             Nothing, strAdcModels, strAsientos)

            ' A return of 0 is treated as success; anything else shows the failure alert.
            If intReturnReg = 0 Then
                If CInt(strLastID) > 0 Then
                    EnviarCorreo(strLastID, TIPO_MAIL.REG_SOLCT, "BOLETO")
                    ' Response.Redirect raises ThreadAbortException inside this Try. The Catch
                    ' sees it, but the abort is rethrown after the Catch, so its alert is never
                    ' rendered.
                    Response.Redirect("solicitud_confirm.aspx?is=" & strLastID)
                Else
                    ' When no id above 0 comes back, the mail is still sent with that id, and the
                    ' user stays on the page with a success alert. A non-numeric strLastID makes
                    ' CInt throw into the Catch.
                    EnviarCorreo(strLastID, TIPO_MAIL.REG_SOLCT, "BOLETO")
                    FillAlerts(TIPO_ALERTS.EXITO, "Registro exitoso")
                End If
            Else
                FillAlerts(TIPO_ALERTS.FALLA, "Hubo un error en el registro de la solicitud. Por favor contacte al administrador del sistema.")
                Exit Sub
            End If
        Catch ex As Exception
            FillAlerts(TIPO_ALERTS.FALLA, "Hubo un error en el registro de la solicitud. Por favor contacte al administrador del sistema.")
            Exit Sub
        End Try
    End Sub

    Sub registrarSolicitud()



    End Sub

    Private Sub lstTipoID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTipoID.SelectedIndexChanged
        If lstTipoID.SelectedValue = 1 Then

        End If
        If lstTipoID.SelectedValue = 2 Then

        End If

        If lstTipoID.SelectedValue = 3 Then

        End If
    End Sub

    ''' <summary>
    ''' The submit button's only action is the full validate-and-register sequence.
    ''' </summary>
    Private Sub btnRegSlctdID_ServerClick(sender As Object, e As EventArgs) Handles btnRegSlctdID.ServerClick
        Registro_VerificarDatos()
    End Sub

#Region "Metodos de Grilla"
    ''' <summary>
    ''' SetRowData first copies what the user typed into CurrentTable, so rebinding does not lose
    ''' it. A row is removed only while more than one exists, so the grid never drops below one row.
    ''' Cell 0 is then renumbered for display, for example 1,2,3 minus the middle row shows 1,2. The
    ''' RowNumber column keeps its old values. SetPreviousData puts the remaining values back into
    ''' the rebuilt controls.
    ''' </summary>
    Protected Sub grvPaxID_RowDeleting(ByVal sender As Object, ByVal e As GridViewDeleteEventArgs)
        SetRowData()
        If (ViewState("CurrentTable") IsNot Nothing) Then

            Dim dtCurrentTable As DataTable = CType(ViewState("CurrentTable"), DataTable)
            Dim drCurrentRow As DataRow = Nothing
            Dim rowIndex As Integer = e.RowIndex
            If (dtCurrentTable.Rows.Count > 1) Then
                dtCurrentTable.Rows.Remove(dtCurrentTable.Rows(rowIndex))
                drCurrentRow = dtCurrentTable.NewRow()
                ViewState("CurrentTable") = dtCurrentTable
                grvPaxID.DataSource = dtCurrentTable
                grvPaxID.DataBind()

                For i As Integer = 0 To grvPaxID.Rows.Count - 1
                    grvPaxID.Rows(i).Cells(0).Text = Convert.ToString(i + 1)
                Next
                'Set Previous Data on Postbacks
                SetPreviousData()
            End If
        End If
    End Sub

    Protected Sub grvPaxID_RowCommand(sender As Object, e As GridViewCommandEventArgs)
    End Sub

    Protected Sub btnSaveRegID_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Creates the single starting row and the table schema. Col1–Col6 correspond, in order, to
    ''' lstPaxID, txtEmailPaxID, txtCodEmpleadoID, txtCcID, lstTipoAsntoID and hdf_idClntID, which
    ''' is how SetRowData and SetPreviousData read and write them.
    ''' </summary>
    Private Sub FirstGridViewRow()
        Dim dt As New DataTable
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

        'Store the DataTable in ViewState for future reference   
        ViewState("CurrentTable") = dt

        'Bind the Gridview  
        grvPaxID.DataSource = dt
        grvPaxID.DataBind()
    End Sub

    ''' <summary>
    ''' Copies every grid row's current control values into the matching table row (i - 1), then
    ''' appends one new blank row numbered Count + 1. For example, two rows produce a row numbered
    ''' 3. The loop indexes grid rows by the table's row count, so both must have the same length.
    ''' </summary>
    Private Sub AddNewRow()
        Dim rowIndex As Integer = 0
        If (ViewState("CurrentTable") IsNot Nothing) Then
            Dim dtCurrentTable As DataTable = CType(ViewState("CurrentTable"), DataTable)
            Dim drCurrentRow As DataRow = Nothing

            If (dtCurrentTable.Rows.Count > 0) Then
                For i As Integer = 1 To dtCurrentTable.Rows.Count
                    Dim lstPaxID As DropDownList = DirectCast(grvPaxID.Rows(rowIndex).Cells(1).FindControl("lstPaxID"), DropDownList)
                    Dim txtEmailPaxID As TextBox = DirectCast(grvPaxID.Rows(rowIndex).Cells(2).FindControl("txtEmailPaxID"), TextBox)
                    Dim txtCodEmpleadoID As TextBox = DirectCast(grvPaxID.Rows(rowIndex).Cells(3).FindControl("txtCodEmpleadoID"), TextBox)
                    Dim txtCcID As TextBox = DirectCast(grvPaxID.Rows(rowIndex).Cells(4).FindControl("txtCcID"), TextBox)
                    Dim lstTipoAsntoID As DropDownList = DirectCast(grvPaxID.Rows(rowIndex).Cells(5).FindControl("lstTipoAsntoID"), DropDownList)
                    Dim hdf_idClntID As HiddenField = DirectCast(grvPaxID.Rows(rowIndex).Cells(6).FindControl("hdf_idClntID"), HiddenField)

                    drCurrentRow = dtCurrentTable.NewRow()
                    drCurrentRow("RowNumber") = i + 1

                    ' Text on a DropDownList reads its selected value, so Col1 stores the chosen
                    ' client id.
                    dtCurrentTable.Rows(i - 1)("Col1") = lstPaxID.Text
                    dtCurrentTable.Rows(i - 1)("Col2") = txtEmailPaxID.Text
                    dtCurrentTable.Rows(i - 1)("Col3") = txtCodEmpleadoID.Text
                    dtCurrentTable.Rows(i - 1)("Col4") = txtCcID.Text
                    dtCurrentTable.Rows(i - 1)("Col5") = lstTipoAsntoID.Text
                    dtCurrentTable.Rows(i - 1)("Col6") = hdf_idClntID.Value

                    rowIndex += 1
                Next
                ' drCurrentRow is recreated on each pass; only the one from the final pass is
                ' added.
                dtCurrentTable.Rows.Add(drCurrentRow)
                ViewState("CurrentTable") = dtCurrentTable

                grvPaxID.DataSource = dtCurrentTable
                grvPaxID.DataBind()
            End If
        Else
        End If
        ' Called even when there is no table; SetPreviousData then does nothing.
        SetPreviousData()
    End Sub

    ''' <summary>
    ''' Must run after DataBind, because grvPaxID_RowDataBound repopulates each row's dropdowns and
    ''' blanks the text boxes. This step writes the saved table values back into those fresh
    ''' controls, row by row.
    ''' </summary>
    Private Sub SetPreviousData()
        Dim rowIndex As Integer = 0
        If (ViewState("CurrentTable") IsNot Nothing) Then
            Dim dt As DataTable = CType(ViewState("CurrentTable"), DataTable)
            If (dt.Rows.Count > 0) Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim lstPaxID As DropDownList = DirectCast(grvPaxID.Rows(rowIndex).Cells(1).FindControl("lstPaxID"), DropDownList)
                    Dim txtEmailPaxID As TextBox = DirectCast(grvPaxID.Rows(rowIndex).Cells(2).FindControl("txtEmailPaxID"), TextBox)
                    Dim txtCodEmpleadoID As TextBox = DirectCast(grvPaxID.Rows(rowIndex).Cells(3).FindControl("txtCodEmpleadoID"), TextBox)
                    Dim txtCcID As TextBox = DirectCast(grvPaxID.Rows(rowIndex).Cells(4).FindControl("txtCcID"), TextBox)
                    Dim lstTipoAsntoID As DropDownList = DirectCast(grvPaxID.Rows(rowIndex).Cells(5).FindControl("lstTipoAsntoID"), DropDownList)
                    Dim hdf_idClntID As HiddenField = DirectCast(grvPaxID.Rows(rowIndex).Cells(6).FindControl("hdf_idClntID"), HiddenField)


                    ' Setting Text on a DropDownList selects the item with that value.
                    lstPaxID.Text = dt.Rows(i)("Col1").ToString()
                    txtEmailPaxID.Text = dt.Rows(i)("Col2").ToString()
                    txtCodEmpleadoID.Text = dt.Rows(i)("Col3").ToString()
                    txtCcID.Text = dt.Rows(i)("Col4").ToString()
                    lstTipoAsntoID.SelectedValue = dt.Rows(i)("Col5").ToString()
                    hdf_idClntID.Value = dt.Rows(i)("Col6").ToString()

                    rowIndex += 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same copy from controls into CurrentTable as AddNewRow, but without appending a row. Used
    ''' before deletion so the surviving rows keep their entries.
    ''' </summary>
    Private Sub SetRowData()
        Dim rowIndex As Integer = 0
        If (ViewState("CurrentTable") IsNot Nothing) Then
            Dim dtCurrentTable As DataTable = CType(ViewState("CurrentTable"), DataTable)
            Dim drCurrentRow As DataRow = Nothing
            If (dtCurrentTable.Rows.Count > 0) Then
                For i As Integer = 1 To dtCurrentTable.Rows.Count
                    Dim lstPaxID As DropDownList = DirectCast(grvPaxID.Rows(rowIndex).Cells(1).FindControl("lstPaxID"), DropDownList)
                    Dim txtEmailPaxID As TextBox = DirectCast(grvPaxID.Rows(rowIndex).Cells(2).FindControl("txtEmailPaxID"), TextBox)
                    Dim txtCodEmpleadoID As TextBox = DirectCast(grvPaxID.Rows(rowIndex).Cells(3).FindControl("txtCodEmpleadoID"), TextBox)
                    Dim txtCcID As TextBox = DirectCast(grvPaxID.Rows(rowIndex).Cells(4).FindControl("txtCcID"), TextBox)
                    Dim lstTipoAsntoID As DropDownList = DirectCast(grvPaxID.Rows(rowIndex).Cells(5).FindControl("lstTipoAsntoID"), DropDownList)
                    Dim hdf_idClntID As HiddenField = DirectCast(grvPaxID.Rows(rowIndex).Cells(6).FindControl("hdf_idClntID"), HiddenField)

                    drCurrentRow = dtCurrentTable.NewRow()
                    drCurrentRow("RowNumber") = i + 1

                    dtCurrentTable.Rows(i - 1)("Col1") = lstPaxID.Text
                    dtCurrentTable.Rows(i - 1)("Col2") = txtEmailPaxID.Text
                    dtCurrentTable.Rows(i - 1)("Col3") = txtCodEmpleadoID.Text
                    dtCurrentTable.Rows(i - 1)("Col4") = txtCcID.Text
                    dtCurrentTable.Rows(i - 1)("Col5") = lstTipoAsntoID.Text
                    dtCurrentTable.Rows(i - 1)("Col6") = hdf_idClntID.Value

                    rowIndex += 1
                Next
                ViewState("CurrentTable") = dtCurrentTable
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Adding a passenger goes through AddNewRow, which preserves the existing rows' input before
    ''' rebinding.
    ''' </summary>
    Protected Sub btnAdPaxID_Click(sender As Object, e As EventArgs)
        AddNewRow()
    End Sub

    ''' <summary>
    ''' Runs for every data row on each bind. It fills the passenger dropdown with the clients of
    ''' the session's company and the seat-type dropdown from objRequest, querying both once per
    ''' row. Exceptions are swallowed, which can leave a row's lists empty.
    ''' </summary>
    Protected Sub grvPaxID_RowDataBound(sender As Object, e As GridViewRowEventArgs)
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim objClientes As New Clientes()

            Try
                Dim pasajerosCorp As List(Of Clientes) = objClientes.listarClientes(Session("_ses_userIdCorp"), 0)
                Dim drpListPaxID As DropDownList = DirectCast(e.Row.FindControl("lstPaxID"), DropDownList)

                drpListPaxID.DataSource = pasajerosCorp
                drpListPaxID.DataTextField = "str_fullName"
                drpListPaxID.DataValueField = "id"
                drpListPaxID.DataBind()

                ' The placeholder's value equals its text, so an unselected passenger row later
                ' yields "Seleccione..." as its value in Cargar_AsientosxPasajeros.
                drpListPaxID.Items.Insert(0, New ListItem("Seleccione..."))

                Dim dtDataMaster As DataTable = Nothing
                dtDataMaster = objRequest.ListarTipoAsiento()
                If dtDataMaster IsNot Nothing Then
                    Dim drp_tipoID As DropDownList = DirectCast(e.Row.FindControl("lstTipoAsntoID"), DropDownList)
                    If dtDataMaster.Rows.Count > 0 Then
                        drp_tipoID.DataSource = dtDataMaster
                        drp_tipoID.DataValueField = "Id_TipoAsiento"
                        drp_tipoID.DataTextField = "Descripcion"
                        drp_tipoID.DataBind()
                        drp_tipoID.Items.Insert(0, "Seleccione...")
                    Else
                        drp_tipoID.Items.Insert(0, "N/A")
                    End If
                End If

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' NamingContainer gives the grid row of the dropdown that changed. The selected value is
    ''' looked up as the second listarClientes argument, and the row's email, employee code, cc and
    ''' hidden client id are filled from the first result. The hidden id is what Cargar_Pasajeros
    ''' later collects. If the lookup throws, all four fields are cleared.
    ''' </summary>
    Protected Sub lstPaxID_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim row As GridViewRow = DirectCast(DirectCast(sender, Control).NamingContainer, GridViewRow)
        Dim txtEmailPaxID As TextBox = DirectCast(row.FindControl("txtEmailPaxID"), TextBox)
        Dim txtCodEmpleadoID As TextBox = DirectCast(row.FindControl("txtCodEmpleadoID"), TextBox)
        Dim txtCcID As TextBox = DirectCast(row.FindControl("txtCcID"), TextBox)
        Dim hdf_idClntID As HiddenField = DirectCast(row.FindControl("hdf_idClntID"), HiddenField)

        Dim objClientes As New Clientes()
        Dim listCliente As List(Of Clientes)
        Try
            ' sender.text is late-bound and reads the dropdown's selected value.
            listCliente = objClientes.listarClientes(0, sender.text.ToString())

            If listCliente.Count > 0 Then
                txtEmailPaxID.Text = listCliente(0).str_emailCorp_1.ToString()
                txtCodEmpleadoID.Text = listCliente(0).str_codEmpleado.ToString()
                txtCcID.Text = listCliente(0).str_ccEmpleado.ToString()
                hdf_idClntID.Value = listCliente(0).id.ToString()
            End If
        Catch ex As Exception
            txtEmailPaxID.Text = ""
            txtCodEmpleadoID.Text = ""
            txtCcID.Text = ""
            hdf_idClntID.Value = ""
        End Try

    End Sub

    Private Sub grvPaxID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles grvPaxID.SelectedIndexChanged
        Dim row As GridViewRow = DirectCast(DirectCast(sender, Control).NamingContainer, GridViewRow)
    End Sub

    ''' <summary>
    ''' Joins each grid row's hidden client id with commas, in row order. The ByRef count is the
    ''' table's row count, including rows with blank ids. For example, ids 15, blank and 22 give
    ''' "15,,22" with a count of 3. It returns Nothing when there is no table or it has no rows.
    ''' </summary>
    Function Cargar_Pasajeros(ByRef intCantPax As Integer) As String
        Dim intCantidadPax As Integer = 0
        Dim strCodigos As String = Nothing
        Dim rowIndex As Integer = 0
        If (ViewState("CurrentTable") IsNot Nothing) Then
            Dim dt As DataTable = CType(ViewState("CurrentTable"), DataTable)
            If (dt.Rows.Count > 0) Then
                intCantidadPax = dt.Rows.Count
                For i As Integer = 1 To dt.Rows.Count
                    ' FindControl searches the whole cell, so this lookup starts from cell 5 while
                    ' the other methods use cell 6.
                    Dim hdf_idClntID As HiddenField = DirectCast(grvPaxID.Rows(rowIndex).Cells(5).FindControl("hdf_idClntID"), HiddenField)
                    If i = dt.Rows.Count Then
                        strCodigos += hdf_idClntID.Value
                    Else
                        strCodigos += hdf_idClntID.Value & ","
                    End If
                    rowIndex += 1
                Next

                intCantPax = intCantidadPax
                Return strCodigos
            Else
                intCantPax = intCantidadPax
                Return Nothing
            End If
        Else
            intCantPax = intCantidadPax
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Each checked box adds its value plus a comma, and the final comma is trimmed. For example,
    ''' boxes with values 4 and 7 give "4,7". With nothing checked strList stays Nothing, and ?.
    ''' returns Nothing. The box for a fourth extra is not read.
    ''' </summary>
    Function Cargar_Adicionales(ByRef intCantAdc As Object) As String
        Dim strList As String = Nothing
        Dim intCantAdicionales As Integer = 0

        If chk_adc01ID.Checked = True Then
            strList += chk_adc01ID.Value & ","
            intCantAdicionales = intCantAdicionales + 1
        End If

        If chk_adc02ID.Checked = True Then
            strList += chk_adc02ID.Value & ","
            intCantAdicionales = intCantAdicionales + 1
        End If

        If chk_adc03ID.Checked = True Then
            strList += chk_adc03ID.Value & ","
            intCantAdicionales = intCantAdicionales + 1
        End If

        If chk_adc05ID.Checked = True Then
            strList += chk_adc05ID.Value & ","
            intCantAdicionales = intCantAdicionales + 1
        End If

        If chk_adc06ID.Checked = True Then
            strList += chk_adc06ID.Value & ","
            intCantAdicionales = intCantAdicionales + 1
        End If

        Return strList?.TrimEnd(",")
    End Function

    ''' <summary>
    ''' Builds comma-separated "passenger-seatType" pairs in grid row order, with the seat
    ''' placeholder turned into 0. For example, passenger 15 with seat 2 and passenger 22 with no
    ''' seat give "15-2,22-0". Concatenating onto Nothing with &amp; starts from an empty string.
    ''' </summary>
    Function Cargar_AsientosxPasajeros() As String
        Dim strList As String = Nothing
        Dim rowIndex As Integer = 0
        If (ViewState("CurrentTable") IsNot Nothing) Then
            Dim dtCurrentTable As DataTable = CType(ViewState("CurrentTable"), DataTable)
            If (dtCurrentTable.Rows.Count > 0) Then
                For i As Integer = 1 To dtCurrentTable.Rows.Count
                    Dim lstPaxID As DropDownList = DirectCast(grvPaxID.Rows(rowIndex).Cells(1).FindControl("lstPaxID"), DropDownList)
                    Dim lstTipoAsntoID As DropDownList = DirectCast(grvPaxID.Rows(rowIndex).Cells(5).FindControl("lstTipoAsntoID"), DropDownList)

                    If i = dtCurrentTable.Rows.Count Then
                        strList = strList & lstPaxID.SelectedValue & "-" & IIf(lstTipoAsntoID.SelectedValue = "Seleccione...", 0, lstTipoAsntoID.SelectedValue)
                    Else
                        strList = strList & lstPaxID.SelectedValue & "-" & IIf(lstTipoAsntoID.SelectedValue = "Seleccione...", 0, lstTipoAsntoID.SelectedValue) & ","
                    End If
                    rowIndex += 1
                Next
                Return strList
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

#End Region

    ''' <summary>
    ''' The recipient is the two session emails joined with ";". A missing second email leaves a
    ''' trailing ";". Only the id, recipient, mail type, the user's full name and the request kind
    ''' reach Enviar_Correo; the sender, CC and title locals are not passed.
    ''' </summary>
    Sub EnviarCorreo(idSolicitud As String, intTipoMail As Integer, Optional strTipoSolctd As String = Nothing)
        Dim strUserMailsCC As String = Nothing
        Dim strUserMailFR As String = Nothing
        Dim strUserMailTo As String = Nothing
        Dim strTituloMail As String = Nothing
        Dim bitMail As Boolean = False

        strUserMailFR = "remitente@agencia.example"
        strUserMailTo = Session("_ses_userEmail1") & ";" & Session("_ses_userEmail2")
        strUserMailsCC = "remitente@agencia.example;supervisor@agencia.example"
        strTituloMail = "Sistema de Servicios NORTERIO - Registro de solicitud Boletería"

        bitMail = objFuntions.Enviar_Correo(idSolicitud,
                                            strUserMailTo,
                                            intTipoMail,
                                            Nothing,
                                            Session("_ses_userFullName").ToString(),
                                            strTipoSolctd)
    End Sub

End Class
