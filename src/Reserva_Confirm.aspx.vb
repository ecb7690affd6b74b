Imports System.Text
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Shows a read-only summary of one hotel request, picked by the "is" query string value, to a
''' logged-in user whose client id matches the request. On the first load it fills the summary
''' labels, then renders guest cards and extra-service items as HTML into two placeholders. The
''' three loaders each read the query value on their own and query through the shared objRequest
''' instance. Postbacks do nothing, and a session without the login flag is sent to the login page.
''' </summary>
Public Class reserva_confirm
    Inherits System.Web.UI.Page

    Dim objRequest As New Request

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An unset session flag does not equal True, so a session without the flag also goes to
        ' the login page.
        If Session("_ses_userBitLogin") = True Then
            If IsPostBack Then
                Return
            Else
                ' Placeholder contents are added in code and are not rebuilt on postback, so they
                ' are filled only on this first request.
                Carga_Variables()
            End If
        Else
            Response.Redirect("~/Account/login.aspx")
        End If
    End Sub

#Region "Methods"
    Public Sub Carga_Variables()

        ' Runs first on purpose: its ownership check redirects, which ends the response, so the
        ' guest and extras loaders never run for another client's request.
        Cargar_InfoSolicitud()
        Cargar_InfoHuespedes()
        Cargar_InfoAdicionales()

    End Sub

    Public Sub Cargar_InfoSolicitud()

        Dim sol_id As Integer = 0
        Dim bit_nal As Boolean = False
        Dim bit_intnal As Boolean = False
        Dim dst_name As String = Nothing
        Dim ht_name As String = Nothing
        Dim fecha_slctd As String = Nothing
        Dim fecha_ckin As String = Nothing
        Dim fecha_ckout As String = Nothing
        Dim cantHspds As Integer = 0
        Dim usrCorp As String = Nothing

        ' A missing key returns Nothing, which equals "" here, so the labels keep their markup
        ' text.
        If Request.QueryString("is") = "" Then
            Return
        End If
        sol_id = Request.QueryString("is")
        Dim Dt_Sol_Htl As DataTable = Nothing
        Dt_Sol_Htl = objRequest.Listar_SolctdHtl(sol_id)
        If Dt_Sol_Htl Is Nothing = False Then
            If Dt_Sol_Htl.Rows.Count > 0 Then
                ' Another user's request is not shown; the list opens instead.
                If CInt(Dt_Sol_Htl.Rows(0).Item(5)) <> CInt(Session("_ses_userIdCliente")) Then Response.Redirect("reserva_list_view.aspx")
                ' Columns are read by position, so the order of columns in the result fixes these
                ' indexes; a DBNull flag counts as False.
                bit_nal = IIf(Dt_Sol_Htl.Rows(0).Item(13) Is DBNull.Value, False, Dt_Sol_Htl.Rows(0).Item(13))

                bit_intnal = IIf(Dt_Sol_Htl.Rows(0).Item(14) Is DBNull.Value, False, Dt_Sol_Htl.Rows(0).Item(14))

                dst_name = IIf(Dt_Sol_Htl.Rows(0).Item(23) Is DBNull.Value, "N/A", Dt_Sol_Htl.Rows(0).Item(23))
                ht_name = IIf(Dt_Sol_Htl.Rows(0).Item(29) Is DBNull.Value, "N/A", Dt_Sol_Htl.Rows(0).Item(29))
                fecha_slctd = IIf(Dt_Sol_Htl.Rows(0).Item(30) Is DBNull.Value, "N/A", Dt_Sol_Htl.Rows(0).Item(30))
                fecha_ckin = IIf(Dt_Sol_Htl.Rows(0).Item(15) Is DBNull.Value, "N/A", Dt_Sol_Htl.Rows(0).Item(15))
                fecha_ckout = IIf(Dt_Sol_Htl.Rows(0).Item(16) Is DBNull.Value, "N/A", Dt_Sol_Htl.Rows(0).Item(16))
                cantHspds = IIf(Dt_Sol_Htl.Rows(0).Item(20) Is DBNull.Value, 0, Dt_Sol_Htl.Rows(0).Item(20))
                ' An empty corporate name in the session shows the fallback text "Empresa".
                lbl_corpNameID.InnerText = IIf(Session("_ses_userCorp") = "", "Empresa", Session("_ses_userCorp"))

                ' A DBNull value gives the number 0, which the String variable stores as "0", so
                ' the label then shows "0".
                usrCorp = IIf(Dt_Sol_Htl.Rows(0).Item(27) Is DBNull.Value, 0, Dt_Sol_Htl.Rows(0).Item(27))
                If bit_nal = True Then
                    lblTipoID.InnerText = "Nacional"
                End If

                ' Checked after the national flag, so when both flags are set the label reads
                ' "Internacional"; with neither set it keeps its markup text.
                If bit_intnal = True Then
                    lblTipoID.InnerText = "Internacional"
                End If

                lblCiudadID.InnerText = dst_name
                lblHotelID.InnerText = ht_name
                lblFecSlctID.InnerText = fecha_slctd
                lblChkInID.InnerText = fecha_ckin
                lblChkOutID.InnerText = fecha_ckout
                lblCantHspdsID.InnerText = cantHspds
                lbl_corpSlctntID.InnerText = usrCorp
            End If
        End If

    End Sub
    Public Sub Cargar_InfoHuespedes()

        Dim sol_id As Integer = 0
        Dim Dst_Hspds As DataTable = Nothing
        Dim sb = New StringBuilder()
        Dim i As Integer = 0
        Dim myHTML As String = Nothing
        Dim mySecHTML As String = Nothing
        Dim usrFullName As String = Nothing
        Dim usrPhn As String = Nothing

        If Request.QueryString("is") = "" Then
            Return
        End If
        sol_id = Request.QueryString("is")
        Try
            Dst_Hspds = objRequest.Listar_HuespedesxSolicitud(sol_id)
            If Dst_Hspds Is Nothing = False Then
                If Dst_Hspds.Rows.Count > 0 Then
                    ' The loop is 1-based, so each row is read at index j - 1.
                    For j As Integer = 1 To Dst_Hspds.Rows.Count()
                        ' i counts the cards in the row now being built and returns to 0 after
                        ' every third card.
                        i = i + 1
                        ' First and last name come from columns 3 and 4; a DBNull part becomes an
                        ' empty string, leaving a stray space.
                        usrFullName = Dst_Hspds.Rows(j - 1).Item(3).ToString & " " & Dst_Hspds.Rows(j - 1).Item(4).ToString
                        usrPhn = IIf(Dst_Hspds.Rows(j - 1).Item(5) Is DBNull.Value, "N/A", Dst_Hspds.Rows(j - 1).Item(5).ToString)
                        ' Names and phones are HTML-encoded before they go into the markup.
                        mySecHTML = mySecHTML & "<div class='col-sms-6 col-sm-6 col-lg-3' style='display: inline-table;'>" & _
                                                "<div class='icon-box iconPax'>" & _
                                                "<i class='soap-icon-user circle skin-color' style='margin-bottom: 10px;font-size: 1.3333em;'></i>" & _
                                                "<h5>" & Server.HtmlEncode(usrFullName) & "</h5>" & _
                                                "<p>" & Server.HtmlEncode(usrPhn) & "</p>" & _
                                                "<p></p>" & _
                                                "</div>" & _
                                                "</div>"
                        ' Every third card closes a row wrapper; for example, 7 guests give rows
                        ' of 3, 3 and 1 cards.
                        If i = 3 Then
                            i = 0
                            myHTML = myHTML & "<div class='row add-clearfix'>" & mySecHTML & "</div>"
                            mySecHTML = Nothing
                        End If
                    Next
                    ' Flushes a part-filled last row; with 6 guests i is 0 here, so no empty row
                    ' is added.
                    If i > 0 Then
                        myHTML = myHTML & "<div class='row add-clearfix'>" & mySecHTML & "</div>"
                    End If
                    sb.Append(myHTML)
                    Me.plhHpdsID.Controls.Add(New Literal() With {.Text = sb.ToString()})
                End If
            End If
        Catch ex As Exception
            ' Any error leaves the guest placeholder empty, because the Literal is added only
            ' after all rows are built.
            Return
        End Try

    End Sub
    Public Sub Cargar_InfoAdicionales()

        Dim sol_id As Integer = 0
        Dim Dst_Adicionales As DataTable = Nothing
        Dim sb = New StringBuilder()
        Dim i As Integer = 0
        Dim myHTML As String = Nothing
        Dim adcText As String = Nothing

        If Request.QueryString("is") = "" Then
            Return
        End If
        sol_id = Request.QueryString("is")
        Try
            Dst_Adicionales = objRequest.Listar_AdicionalesxSolicitud(sol_id)
            If Dst_Adicionales Is Nothing = False Then
                If Dst_Adicionales.Rows.Count > 0 Then
                    For j As Integer = 1 To Dst_Adicionales.Rows.Count()
                        i = i + 1
                        adcText = Dst_Adicionales.Rows(j - 1).Item(3).ToString
                        ' Each extra becomes one encoded list item, and its link points only to
                        ' "#".
                        myHTML = myHTML & "<li class='col-sm-6 col-md-4 active'><a href='#'>" & Server.HtmlEncode(adcText) & "</a></li>"
                    Next
                    sb.Append(myHTML)
                    Me.plhAdicionalesID.Controls.Add(New Literal() With {.Text = sb.ToString()})
                End If
            End If
        Catch ex As Exception
            ' Any error leaves the extras placeholder empty; no partial list is added.
            Return
        End Try

    End Sub

#End Region

End Class
