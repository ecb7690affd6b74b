Imports System.Data.SqlClient
Imports System.Text
Imports System.Web.UI.WebControls

''' <summary>
''' Read-only confirmation page for one ticket request, chosen by the "is" query-string value. Each
''' loader reads that value itself and queries through the shared objRequest helper.
''' </summary>
Public Class solicitud_confirm
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ctrHeaderID As Global.GarveNo.ctr_header
    Protected WithEvents lblTipoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblOrigenID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblDstnoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblClaseID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblFecSlctID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblFecIdaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblFecVltaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblLaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblMotivoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents plhPaxID As Global.System.Web.UI.WebControls.PlaceHolder
    Protected WithEvents plhAdicionalesID As Global.System.Web.UI.WebControls.PlaceHolder
    Protected WithEvents img_corpLogoID As Global.System.Web.UI.HtmlControls.HtmlImage
    Protected WithEvents lbl_corpNameID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lnk_solicitanteCorpID As Global.System.Web.UI.HtmlControls.HtmlAnchor
    Protected WithEvents lbl_corpSlctntID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents ctrFooterID As Global.GarveNo.ctr_footer

    ''' <summary>
    ''' One helper per page instance, used by all three loaders. Its methods return DataTables that
    ''' are read by column position.
    ''' </summary>
    Dim objRequest As New Request

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only a session flagged as logged in gets content; any other request goes to the login
        ' page. Data is loaded only on the first GET, so on a postback the placeholders get no
        ' generated markup, because it is added only inside CargaVariables.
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
    ''' The request header loads first. If it redirects because the request belongs to another
    ''' client, Response.Redirect ends the response, so the passenger and extras loaders never run.
    ''' </summary>
    Sub CargaVariables()
        Cargar_InfoSolicitud()
        Cargar_InfoPasajeros()
        Cargar_InfoAdicionales()
    End Sub

    Sub Cargar_InfoSolicitud()
        Dim solicitud_id As Integer = 0
        Dim usuario_slctte_id As Integer = 0
        Dim origen, destino, clase, fecha_slctAll, fecha_ida, fecha_vuelta, la, motivo As String
        origen = Nothing : destino = Nothing : clase = Nothing : fecha_slctAll = Nothing : fecha_ida = Nothing : fecha_vuelta = Nothing : la = Nothing : motivo = Nothing
        Dim tipo As Boolean = False
        Dim solicitante_nombres As String = Nothing
        ' With no "is" value, the labels keep their markup defaults. A non-numeric value makes
        ' CInt throw, and with no Try here the exception leaves the page.
        If Me.Request.QueryString("is") = Nothing Then
        Else
            solicitud_id = CInt(Me.Request.QueryString("is"))
            Dim dtSolicitud As DataTable = Nothing
            dtSolicitud = objRequest.Listar_SolctdTkt(solicitud_id)

            If dtSolicitud Is Nothing Then
            Else
                If dtSolicitud.Rows.Count > 0 Then
                    ' Columns are read by ordinal. Column 2 holds the requesting client's id,
                    ' which is compared with the session's client id.
                    usuario_slctte_id = CInt(dtSolicitud.Rows(0).Item(2).ToString)
                    ' Another user's request is not shown; the list opens instead.
                    If usuario_slctte_id <> CInt(Session("_ses_userIdCliente")) Then Response.Redirect("listView_slctd.aspx")
                    origen = dtSolicitud.Rows(0).Item(30).ToString
                    destino = dtSolicitud.Rows(0).Item(31).ToString
                    clase = dtSolicitud.Rows(0).Item(29).ToString
                    ' CDate parses the stored text with the current culture. The "dd/M/yyyy"
                    ' format pads the day but not the month, so day 5 of month 3 shows as "05/3/"
                    ' followed by the four-digit year.
                    fecha_slctAll = CDate(dtSolicitud.Rows(0).Item(38).ToString).ToString("dd/M/yyyy")
                    fecha_ida = CDate(dtSolicitud.Rows(0).Item(10).ToString).ToString("dd/M/yyyy")
                    fecha_vuelta = CDate(dtSolicitud.Rows(0).Item(9).ToString).ToString("dd/M/yyyy")
                    la = dtSolicitud.Rows(0).Item(28).ToString
                    motivo = dtSolicitud.Rows(0).Item(32).ToString
                    ' Column 22 is converted with CBool, so a DBNull there throws before any label
                    ' is filled.
                    tipo = CBool(dtSolicitud.Rows(0).Item(22))
                    ' The requester's display name is built from columns 24 and 25, joined by one
                    ' space.
                    solicitante_nombres = dtSolicitud.Rows(0).Item(24).ToString + " " + dtSolicitud.Rows(0).Item(25).ToString

                    lblOrigenID.InnerText = origen
                    lblDstnoID.InnerText = destino
                    lblClaseID.InnerText = clase
                    lblFecSlctID.InnerText = fecha_slctAll
                    lblFecIdaID.InnerText = fecha_ida
                    lblFecVltaID.InnerText = fecha_vuelta
                    lblLaID.InnerText = la
                    lblMotivoID.InnerText = motivo
                    lnk_solicitanteCorpID.InnerText = solicitante_nombres
                    ' An empty company name in the session shows the generic "Empresa" instead.
                    lbl_corpNameID.InnerText = IIf(Session("_ses_userCorp") = "", "Empresa", Session("_ses_userCorp"))

                    ' The value is Boolean, so exactly one of these two checks sets the label:
                    ' True shows "Nacional" and False shows "Internacional".
                    If tipo = True Then
                        lblTipoID.InnerText = "Nacional"
                    End If
                    If tipo = False Then
                        lblTipoID.InnerText = "Internacional"
                    End If

                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Builds passenger cards from the passenger rows, grouping them three to a row div, and adds
    ''' the result as one Literal.
    ''' </summary>
    Sub Cargar_InfoPasajeros()
        Dim solicitud_id As Integer = 0

        If Me.Request.QueryString("is") = Nothing Then
        Else
            Dim dtPax As DataTable = Nothing
            solicitud_id = CInt(Me.Request.QueryString("is"))

            Try
                dtPax = objRequest.Listar_PasajerosxSolicitud(solicitud_id)

                If dtPax Is Nothing Then
                Else
                    If dtPax.Rows.Count > 0 Then
                        Dim sb As New StringBuilder
                        Dim el_html_pax_def, el_html_pax, nombre, documento As String
                        el_html_pax_def = Nothing : el_html_pax = Nothing : nombre = Nothing : documento = Nothing
                        Dim contador As Integer = 0

                        ' The loop counts from 1, so rows are indexed at i - 1.
                        For i As Integer = 1 To dtPax.Rows.Count

                            contador += 1
                            ' Columns 4 and 5 form the passenger name, and column 6 holds the
                            ' document.
                            nombre = dtPax.Rows(i - 1).Item(4).ToString + " " + dtPax.Rows(i - 1).Item(5).ToString
                            documento = dtPax.Rows(i - 1).Item(6).ToString

                            el_html_pax = el_html_pax +
                                "<div class='col-sms-6 col-sm-6 col-lg-3'>" +
                                "<div class='icon-box iconPax'>" +
                                "<i class='soap-icon-user circle skin-color' style='margin-bottom: 10px;font-size: 1.3333em;'></i>" +
                                "<h5>" + Server.HtmlEncode(nombre) + "</h5>" +
                                "<p>" + Server.HtmlEncode(documento) + "</p>" +
                                "</div>" +
                                "</div>"

                            ' Every third card closes a row and resets the buffer. With 7
                            ' passengers, two rows of three are closed here, and the seventh card
                            ' waits for the check after the loop.
                            If contador = 3 Then
                                contador = 0
                                el_html_pax_def = el_html_pax_def +
                                "<div class='row add-clearfix'>" +
                                    el_html_pax +
                                "</div>"
                                el_html_pax = Nothing
                            End If

                        Next

                        ' Flushes a final partial row of one or two cards. When the count is a
                        ' multiple of three, contador is 0 and nothing extra is written.
                        If contador > 0 Then
                            el_html_pax_def = el_html_pax_def + "<div class='row add-clearfix'>" +
                                el_html_pax +
                            "</div>"
                        End If

                        sb.Append(el_html_pax_def)

                        ' A Literal emits its text unencoded. Only the name and document were
                        ' passed through HtmlEncode; the surrounding tags are fixed strings.
                        plhPaxID.Controls.Add(New Literal With {.Text = sb.ToString()})

                    End If
                End If
            Catch ex As Exception
                ' Any failure while fetching or building leaves the passenger placeholder empty,
                ' with no message to the user.
                Exit Sub
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Lists each extra attached to the request as an item in a single flat list. Unlike
    ''' passengers, extras are not grouped.
    ''' </summary>
    Sub Cargar_InfoAdicionales()
        Dim solicitud_id As Integer = 0

        If Me.Request.QueryString("is") = Nothing Then
        Else
            Dim dtAd As DataTable = Nothing
            solicitud_id = CInt(Me.Request.QueryString("is"))

            Try
                dtAd = objRequest.Listar_AdicionalesxSolicitud(solicitud_id)

                If dtAd Is Nothing Then
                Else
                    If dtAd.Rows.Count > 0 Then
                        Dim ad_ID As String = Nothing
                        Dim contador As Integer = 0
                        Dim sb As New StringBuilder
                        Dim el_html_ad_def, el_html_ad As String
                        el_html_ad_def = Nothing
                        el_html_ad = Nothing

                        For i As Integer = 1 To dtAd.Rows.Count

                            contador += 1
                            ' Column 3 supplies the text shown for each extra.
                            ad_ID = dtAd.Rows(i - 1).Item(3).ToString
                            ' Every item carries the same "active" class and a "#" link, so
                            ' clicking one does not navigate anywhere.
                            el_html_ad_def = el_html_ad_def + "<li class='col-sm-6 col-md-4 active'><a href='#'>" + Server.HtmlEncode(ad_ID) + "</a></li>"

                        Next

                        sb.Append(el_html_ad_def)

                        plhAdicionalesID.Controls.Add(New Literal With {.Text = sb.ToString()})

                    End If
                End If
            Catch ex As Exception
                ' An error here only drops the extras list. The header and passengers were already
                ' filled in, because this loader runs last.
                Exit Sub
            End Try
        End If
    End Sub
End Class
