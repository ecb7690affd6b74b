Imports System.Data
Imports System.Text
Imports System.Web.UI.WebControls

''' <summary>
''' Code-behind for a ticket request detail page. It reads the request whose number is in the "id"
''' query string and writes its fields into the page's labels. A request still in state "Enviada" is
''' moved to status 2, the user is emailed and the page is reloaded. It then renders one block per
''' passenger.
''' </summary>
Public Class solicitud_detalle
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The field's type is a class named Request, not the page's HTTP request, which is why the
    ''' query string is read through Me.Request.
    ''' </summary>
    Dim objRequest As New Request
    Dim objFuntion As New Funciones

    ''' <summary>
    ''' Only sessions whose login flag is True get past this check. The page is filled only on the
    ''' first GET, and postbacks do nothing.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("_ses_userBitLogin") = True Then
            If IsPostBack Then

            Else
                CargaVariables()
            End If
        Else
            Response.Redirect("~/Account/login.aspx")
        End If
    End Sub

    ''' <summary>
    ''' Both flight panels start hidden so that only the one chosen by the request's flags becomes
    ''' visible. If no row is found, both stay hidden.
    ''' </summary>
    Public Sub CargaVariables()
        dv_idaFligthID.Visible = False
        dv_idaVueltaFlightID.Visible = False

        Cargar_DetalleSolicitud()

    End Sub

    ''' <summary>
    ''' Reads the first row returned for the request by column position, so a change in the query's
    ''' column order would shift every displayed field.
    ''' </summary>
    Public Sub Cargar_DetalleSolicitud()
        Dim id_Usuario As Integer = 0
        Dim id_SolicitudTkt As Integer = 0
        Dim id_Solicitud As Integer = 0
        Dim NomAerolinea As String = Nothing
        Dim fechSolicitud As String = Nothing
        Dim fechaIda As String = Nothing
        Dim fechaVuelta As String = Nothing
        Dim Estado As String = Nothing
        Dim NomMotivo As String = Nothing
        Dim bit_nacional As Boolean = Nothing
        Dim nbre_usuario As String = Nothing
        Dim bit_ida_vuelta As Boolean = Nothing
        Dim bit_ida As Boolean = Nothing
        Dim str_IdaVuelta As String = Nothing
        Dim Observaciones As String = Nothing
        Dim nombre_clase As String = Nothing
        Dim str_corpName As String = Nothing
        Dim estadoSolicitud_detalle As Integer = Nothing
        Dim valor As Boolean = False

        Try
            ' A missing id leaves every label at its markup default.
            If Me.Request.QueryString("id") = Nothing Then
            Else
                ' The text is converted implicitly to Integer. A non-numeric id throws, the Catch
                ' ends the method, and nothing is filled.
                id_Solicitud = Me.Request.QueryString("id")
                id_Usuario = Session("_ses_userId")
                Dim dtData As DataTable = Nothing
                dtData = objRequest.Listar_SolctdTkt(id_Solicitud)
                If Not (dtData Is Nothing) Then
                    If dtData.Rows.Count > 0 Then
                        id_SolicitudTkt = dtData.Rows(0)(2).ToString
                        nombre_clase = dtData.Rows(0)(29).ToString
                        fechSolicitud = dtData.Rows(0)(38).ToString
                        fechaIda = dtData.Rows(0)(10).ToString
                        fechaVuelta = dtData.Rows(0)(9).ToString
                        NomAerolinea = dtData.Rows(0)(28).ToString
                        NomMotivo = dtData.Rows(0)(32).ToString
                        bit_nacional = CBool(dtData.Rows(0)(22))
                        ' The requester's full name joins columns 24 and 25 with a space.
                        nbre_usuario = dtData.Rows(0)(24).ToString & " " & dtData.Rows(0)(25).ToString
                        bit_ida_vuelta = CBool(dtData.Rows(0)(19))
                        bit_ida = CBool(dtData.Rows(0)(20))
                        ' The route joins columns 33 and 34 with " a ", so origin "A" and
                        ' destination "B" display as "A a B".
                        str_IdaVuelta = dtData.Rows(0)(33).ToString & " a " & dtData.Rows(0)(34).ToString
                        Observaciones = dtData.Rows(0)(21).ToString
                        Estado = dtData.Rows(0)(27).ToString
                        str_corpName = dtData.Rows(0)(36).ToString

                        lblClaseID.InnerText = nombre_clase
                        lblFecSolctID.InnerText = fechSolicitud
                        lblLaID.InnerText = NomAerolinea
                        lblMotivoID.InnerText = NomMotivo
                        ' CDate parses with the server's current culture. The "dd/M/yyyy" format
                        ' pads the day to two digits but not the month, for example "07/3/"
                        ' followed by the four-digit year. A value that fails to parse throws, and
                        ' the labels after it stay unset.
                        lblFec_idaID.InnerText = CDate(fechaIda).ToString("dd/M/yyyy")
                        lblFecIda_idaVltID.InnerText = CDate(fechaIda).ToString("dd/M/yyyy")
                        lblFecVuelta_idaVltID.InnerText = CDate(fechaVuelta).ToString("dd/M/yyyy")
                        lblObservacionesID.InnerText = Observaciones
                        lblRuta_idaID.InnerText = str_IdaVuelta
                        lblRuta_idaVltID.InnerText = str_IdaVuelta
                        lblEstatusID.InnerText = Estado
                        lnk_solicitanteCorpID.InnerText = nbre_usuario
                        lbl_corpNameID.InnerText = str_corpName

                        ' All three proposal links point to the same proposal detail page for this
                        ' request id.
                        lnk_propuesta01ID.HRef = "~/Servicios/Boleteria/propuesta_detalle.aspx?id=" & id_Solicitud
                        lnk_propuesta02ID.HRef = "~/Servicios/Boleteria/propuesta_detalle.aspx?id=" & id_Solicitud
                        lnk_propuesta03ID.HRef = "~/Servicios/Boleteria/propuesta_detalle.aspx?id=" & id_Solicitud

                        ' On the first view of a request whose status text is "Enviada", it is
                        ' updated to status 2 under the current user. A non-negative result sends
                        ' a status-change mail marked "Recibida" to the user's first email, then
                        ' redirects to this same page so it loads again from scratch.
                        If Estado = "Enviada" Then
                            estadoSolicitud_detalle = objRequest.Actualizar_Solicitud(id_Solicitud, 2, id_Usuario, Nothing)
                            If estadoSolicitud_detalle >= 0 Then
                                valor = objFuntion.Enviar_Correo(id_Solicitud, Session("_ses_userEmail1"), TIPO_MAIL.CAMBIO_STATUS_SOLCT, "Recibida", Nothing, Nothing)
                                Response.Redirect("~/Servicios/Boleteria/solicitud_detalle.aspx?id=" & id_Solicitud)
                            Else
                            End If
                        End If

                        If bit_nacional = True Then
                            lblTipoID.InnerText = "Nacional"
                        End If
                        If bit_nacional = False Then
                            lblTipoID.InnerText = "Internacional"
                        End If

                        ' These checks run in this order, so if both flags are set the round-trip
                        ' panel wins. If neither is set, both panels stay hidden.
                        If bit_ida = True Then
                            dv_idaFligthID.Visible = True
                            dv_idaVueltaFlightID.Visible = False
                        End If
                        If bit_ida_vuelta = True Then
                            dv_idaVueltaFlightID.Visible = True
                            dv_idaFligthID.Visible = False
                        End If

                        ' Passengers are listed only when a request row was found.
                        Listar_PaxxSolicitud(id_Solicitud) ' PErsonas asginadas por solicitud de boletos

                    End If
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ' PErsonas asginadas por solicitud de boletos
    Public Sub Listar_PaxxSolicitud(ByVal str_IdSolicitud As String)
        Dim dtDAta As DataTable = Nothing
        Dim nameUser As String = Nothing
        Dim emailUsr As String = Nothing
        Dim cargoUsr As String = Nothing
        Dim codEmpleado As String = Nothing

        ' An empty result adds nothing to the placeholder.
        dtDAta = objRequest.Listar_PasajerosxSolicitud(str_IdSolicitud)
        If dtDAta.Rows.Count > 0 Then
            Dim sb As New StringBuilder()
            Dim iteracion As Integer = 0
            ' Rows are read through the counter iteracion rather than r. Both advance one row per
            ' pass, so they always refer to the same row.
            For Each r As DataRow In dtDAta.Rows
                nameUser = dtDAta.Rows(iteracion)(4).ToString & " " & dtDAta.Rows(iteracion)(5).ToString
                codEmpleado = dtDAta.Rows(iteracion)(9).ToString
                ' An empty position or email shows as "N/A". IIf evaluates both branches, which is
                ' harmless here because both are plain ToString calls.
                cargoUsr = IIf(dtDAta.Rows(iteracion)(8).ToString = "", "N/A", dtDAta.Rows(iteracion)(8).ToString)
                emailUsr = IIf(dtDAta.Rows(iteracion)(6).ToString = "", "N/A", dtDAta.Rows(iteracion)(6).ToString)

                ' Each value is HTML-encoded before being concatenated into the markup, so
                ' characters such as < and & in the data appear as text. Each passenger produces
                ' one icon-box block showing name, email, position and employee code.
                sb.Append("<div class='icon-box style7 border-bottom'><i class='soap-icon-user yellow-bg'></i><div class='description'><h4 class='box-title'><a href='#'>" & Server.HtmlEncode(nameUser) & "</a></h4><div class='second-row'><div class='time'><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Correo</span><br>" & Server.HtmlEncode(emailUsr) & "</div></div><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Cargo</span><br>" & Server.HtmlEncode(cargoUsr) & "</div></div><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Código Empleado</span><br>" & Server.HtmlEncode(codEmpleado) & "</div></div></div></div></div></div>")
                iteracion += 1
            Next
            ' All passenger markup goes into the placeholder as a single Literal control.
            plcHold_PaxID.Controls.Add(New Literal() With {.Text = sb.ToString()})
        End If
    End Sub

End Class
