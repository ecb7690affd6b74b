Imports System.Data
Imports System.Text
Imports System.Web.UI.WebControls

Public Class reserva_detalle
    Inherits System.Web.UI.Page

#Region "Variables"

    'Instancias de las clases
    Dim objRequest As New Request
    Dim objFuntion As New Funciones

#End Region

#Region "Inicio"


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("_ses_userBitLogin") = True Then
            If IsPostBack Then Return
            CargaVariables()
        Else
            Response.Redirect("~/Account/login.aspx") 'Se redirecciona a la página de login
        End If
    End Sub

    Sub CargaVariables()
        Call Cargar_DetalleSolicitud()
    End Sub

    'Sub que llena la informacion general del ticket
    Sub Cargar_DetalleSolicitud()

        ''declare variables

        Dim intIdSolicitud As Integer = 0
        Dim intCodRpstaSolct As Integer = 0
        Dim bit_esNcnal As Boolean = False
        Dim bit_esIntrnal As Boolean = False
        Dim str_nmbrCiud As String = Nothing
        Dim str_fecha As String = Nothing
        Dim intCantHuespds As Integer = 0
        Dim str_chckIn As String = Nothing
        Dim str_chckOut As String = Nothing
        Dim str_nmbreSlctnte As String = Nothing
        Dim str_nmbreHtl As String = Nothing
        Dim str_estSolct As String = Nothing
        Dim str_ObservHtl As String = Nothing
        Dim str_CorpNme As String = Nothing
        Dim intIdUse As Integer = 0
        Dim bitboolresAddPrpst As Boolean = False

        'validar que tenga informacion dato enviado.

        If Request.QueryString("id") = Nothing Then Return

        intIdSolicitud = Request.QueryString("id")
        intIdUse = Session("_ses_userId")


        'se invoca al metodo que consulta la solicitud (Tkt)
        Dim dt_solicitud As DataTable = Nothing

        dt_solicitud = objRequest.Listar_SolctdHtl(intIdSolicitud)

        If dt_solicitud IsNot Nothing Then
            'se valida que al menos tenga un registro
            If dt_solicitud.Rows.Count > 0 Then
                'se agrega la informacion al encabezado
                bit_esNcnal = IIf(dt_solicitud.Rows(0)(13) Is DBNull.Value, False, dt_solicitud.Rows(0)(13))
                bit_esIntrnal = IIf(dt_solicitud.Rows(0)(14) Is DBNull.Value, False, dt_solicitud.Rows(0)(14))
                str_nmbrCiud = IIf(dt_solicitud.Rows(0)(23) Is DBNull.Value, "N/A", dt_solicitud.Rows(0)(23))
                str_nmbreHtl = IIf(dt_solicitud.Rows(0)(29) Is DBNull.Value, "N/A", dt_solicitud.Rows(0)(29))
                str_fecha = IIf(dt_solicitud.Rows(0)(30) Is DBNull.Value, "N/A", dt_solicitud.Rows(0)(30))
                str_chckIn = IIf(dt_solicitud.Rows(0)(15) Is DBNull.Value, "N/A", dt_solicitud.Rows(0)(15))
                str_chckOut = IIf(dt_solicitud.Rows(0)(16) Is DBNull.Value, "N/A", dt_solicitud.Rows(0)(16))
                intCantHuespds = IIf(dt_solicitud.Rows(0)(20) Is DBNull.Value, 0, dt_solicitud.Rows(0)(20))
                str_nmbreSlctnte = IIf(dt_solicitud.Rows(0)(27) Is DBNull.Value, "N/A", dt_solicitud.Rows(0)(27))
                str_estSolct = IIf(dt_solicitud.Rows(0)(28) Is DBNull.Value, "N/A", dt_solicitud.Rows(0)(28))
                str_ObservHtl = IIf(dt_solicitud.Rows(0)(12) Is DBNull.Value, "N/A", dt_solicitud.Rows(0)(12))
                str_CorpNme = dt_solicitud.Rows(0)(31).ToString()


                'se agrega la informacion al encabezado
                If bit_esNcnal = True Then lblTipoID.InnerText = "Nacional"
                If bit_esIntrnal = True Then lblTipoID.InnerText = "Internacional"
                lblCiudadID.InnerText = str_nmbrCiud
                lblHotelID.InnerText = str_nmbreHtl
                lblFecSolctID.InnerText = str_fecha
                lblCheckInID.InnerText = str_chckIn
                lblCheckOutID.InnerText = str_chckOut
                lblCantHuspdsID.InnerText = intCantHuespds
                lblSolctntID.InnerText = str_nmbreSlctnte
                lblEstatusID.InnerText = str_estSolct
                lblObservacionesID.InnerText = str_ObservHtl
                lnk_solicitanteCorpID.InnerText = str_nmbreSlctnte
                lbl_corpNameID.InnerText = str_CorpNme

                'se habilitan los botones que permiten ver los detalles de la propuesta
                lnk_propuesta01ID.HRef = "~/Servicios/Hoteles/propuesta_detalle.aspx?id=" & intIdSolicitud
                lnk_propuesta02ID.HRef = "~/Servicios/Hoteles/propuesta_detalle.aspx?id=" & intIdSolicitud
                lnk_propuesta03ID.HRef = "~/Servicios/Hoteles/propuesta_detalle.aspx?id=" & intIdSolicitud

                'SE VERIFICA QUE APARTIR DE ESTE PUNTO EL TKT NO ESTE CANCELADO, DE LO CONTRARIO NO PODRA INTERACTUAR CON ESTE
                If str_estSolct = "Enviada" Then

                    'se invoca al metodo que actualiza el ticket de acuerdo al detalle de aprobacion
                    intCodRpstaSolct = objRequest.Actualizar_Solicitud(intIdSolicitud, 2, intIdUse, 0)

                    'actualizo el detalle de aprobacion 
                    If intCodRpstaSolct >= 0 Then
                        'Envio un correo de creacion
                        bitboolresAddPrpst = objFuntion.Enviar_Correo(intIdSolicitud,
                                                                      Session("_ses_userEmail1"),
                                                                      TIPO_MAIL.CAMBIO_STATUS_SOLCT, "Recibida", Nothing, Nothing)

                        Response.Redirect("~/Servicios/Hoteles/reserva_detalle.aspx?id=" & intIdSolicitud)

                    Else

                    End If

                End If

                'Cargar informacion de los huespedes
                Call Listar_HuespedxSolicitud(intIdSolicitud)

            End If
        End If

    End Sub

    ''Sub que me carga el listado de los huespedes asociados a la solicitud
    Sub Listar_HuespedxSolicitud(ByVal str_IdSolicitud As String)


        'Declar variables
        Dim objDT_HuespedesxSolicitud As DataTable = Nothing
        Dim intPos As Integer = 0
        Dim str_nmbreHuspd As String = Nothing
        Dim str_crgoEmplead As String = Nothing
        Dim str_codEmplead As String = Nothing
        Dim str_emailEmplead As String = Nothing
        Dim objDataRow As DataRow

        'se invoca al metodo que consulta el listado de huespedes asignados al programa 
        objDT_HuespedesxSolicitud = objRequest.Listar_HuespedesxSolicitud(str_IdSolicitud)

        'se valida que al menos tenga un registro
        If objDT_HuespedesxSolicitud.Rows.Count > 0 Then

            'recorro el datatable 
            Dim myStringBuilder As New StringBuilder()
            For Each objDataRow In objDT_HuespedesxSolicitud.Rows

                str_nmbreHuspd = objDT_HuespedesxSolicitud.Rows(intPos).Item(3).ToString & " " & objDT_HuespedesxSolicitud.Rows(intPos).Item(4).ToString
                str_codEmplead = objDT_HuespedesxSolicitud.Rows(intPos).Item(9).ToString
                str_crgoEmplead = IIf(objDT_HuespedesxSolicitud.Rows(intPos).Item(8).ToString = "", "N/A", objDT_HuespedesxSolicitud.Rows(intPos).Item(8).ToString)
                str_emailEmplead = IIf(objDT_HuespedesxSolicitud.Rows(intPos).Item(5).ToString = "", "N/A", objDT_HuespedesxSolicitud.Rows(intPos).Item(5).ToString)

                'Creo el item con su html
                myStringBuilder.Append("<div class='icon-box style7 border-bottom'><i class='soap-icon-user yellow-bg'></i><div class='description'><h4 class='box-title'><a href='#'>" & Server.HtmlEncode(str_nmbreHuspd) & "</a></h4><div class='second-row'><div class='time'><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Correo</span><br>" & Server.HtmlEncode(str_emailEmplead) & "</div></div><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Cargo</span><br>" & Server.HtmlEncode(str_crgoEmplead) & "</div></div><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Código Empleado</span><br>" & Server.HtmlEncode(str_codEmplead) & "</div></div></div></div></div></div>")

                intPos = intPos + 1
            Next

            'Despues de agregar todos los item los agrego al liteal
            Dim objLiteral As New Literal()
            objLiteral.Text = myStringBuilder.ToString()
            'agrego el literal(que contiene todo el html)
            Me.plcHold_HuespedID.Controls.Add(objLiteral)

        End If

    End Sub

#End Region

End Class
