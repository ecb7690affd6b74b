' Turns application outcomes into user-facing HTML: dismissible Bootstrap alert blocks for the
' page and notification emails about requests. Alerts picks a style from a TIPO_ALERTS value and
' wraps the message in it. Enviar_Correo joins a shared greeting, a body chosen by TIPO_MAIL and a
' shared closing. It then hands the result to the Request created in the constructor, with the
' sender and copy list taken from Constantes.
Imports System.Web.Http
Imports System.Text

Public Class Funciones
    Inherits ApiController
    ''' <summary>
    ''' Created once per Funciones instance and reused for every send in Enviar_Correo.
    ''' </summary>
    Private objRequest As Request

    Public Sub New()
        objRequest = New Request
    End Sub


    ''' <summary>
    ''' Select Case compares the Integer with TIPO_ALERTS members, so callers may pass the enum or
    ''' its number. A value of 1 returns the danger-styled block headed Error!, and 4 returns the
    ''' success-styled one. Any other value leaves the builder empty and returns an empty string.
    ''' </summary>
    Function Alerts(ByVal intTipo As Integer, ByVal strMensaje As String) As String
        Dim sAlert As New StringBuilder

        Select Case intTipo
            Case TIPO_ALERTS.FALLA
                sAlert.Append("<div id='dvAlertID' class='alert alert-danger alert-dismissible fade in' style='display: flow-root;' runat='server'><a href='#' class='close' data-dismiss='alert' aria-label='close'></a><strong>Error!</strong>" + strMensaje + "</div>")
            Case TIPO_ALERTS.EXITO
                sAlert.Append("<div id='dvAlertID' class='alert alert-success alert-dismissible fade in' style='display: flow-root;' runat='server'><a href='#' class='close' data-dismiss='alert' aria-label='close'></a><strong>Éxito!</strong>" + strMensaje + "</div>")
        End Select

        Return sAlert.ToString
    End Function

    ''' <summary>
    ''' Each optional argument fills only the body of its own type. strEstatus_Solct is used for a
    ''' status change, and strSolicitante and strTipoSolicitud for a new request. When left out they
    ''' are Nothing, which VB string concatenation treats as empty, so the label appears with no
    ''' value.
    ''' </summary>
    Function Enviar_Correo(ByVal idSolicitud As Integer, ByVal strEmailRecep As String, ByVal intTipo As Integer, Optional ByVal strEstatus_Solct As String = Nothing, Optional ByVal strSolicitante As String = Nothing, Optional ByVal strTipoSolicitud As String = Nothing) As Boolean
        Dim intResultado As Integer = -1
        Dim strCuerpoCorreo As String = Nothing
        Dim strSaludo_lw As String = Nothing
        Dim strDespedida_lw As String = Nothing
        Dim strCuerpoFinal As String = Nothing
        Dim strRemitente As String = Nothing
        Dim strRecep As String = Nothing
        Dim strCopyTo As String = Nothing
        Dim strAsunto As String = Nothing

        strSaludo_lw = Nothing
        strDespedida_lw = Nothing
        strCuerpoCorreo = Nothing
        strCuerpoFinal = Nothing

        strRemitente = _emailRemitente
        strRecep = strEmailRecep
        strCopyTo = _emailCopyQv

        ' The greeting and closing are shared by both mail types, and the body goes between them.
        ' The closing tags end the html and body elements opened here.
        strSaludo_lw = "<html><body><header><img src='http://info.empresa.example/pool_img/banners/banner_all.png'/></header><p style='text-align:justify; background:white'><b><span style='font-size: 12pt; font-family: Arial, sans-serif, serif, EmojiFont;'>Estimado usuario,</span></b></p> <br />"
        strDespedida_lw = "<br /><br /><p><span style='font-size: 12pt; font-family: Arial, sans-serif, serif, EmojiFont;'>Atentamente,</span></p><p><span style='font-size: 12pt; font-family: Arial, sans-serif, serif, EmojiFont;'>Equipo NORTERIO Group.</span></p></body></html>"

        Select Case intTipo

            Case TIPO_MAIL.CAMBIO_STATUS_SOLCT
                strAsunto = "Sistema de Gestión de Servicios NORTERIO GROUP - Actualización de solicitud"
                ' idSolicitud is joined with &, which converts the Integer to text. The status is
                ' joined with +, which only works here because both operands are strings.
                strCuerpoCorreo = "<p><span style='font-size: 12pt; font-family: Arial, sans-serif, serif, EmojiFont;'>Su solicitud ha sido actualizada correctamente. A continuación el detalle de la actualización:</span></p>" + "<br />" +
                       "<p><span style='font-size: 14pt; font-family: Arial, sans-serif, serif, EmojiFon;'>N° Solicitud: " & idSolicitud & "</span> </p>" +
                       "<p><span style='font-size: 14pt; font-family: Arial, sans-serif, serif, EmojiFon;'>Estatus: " + strEstatus_Solct + "</span> </p>"
                strCuerpoFinal = strSaludo_lw + strCuerpoCorreo + strDespedida_lw
                ' Arguments go in the order sender, recipient, copy list, body, subject.
                intResultado = objRequest.EnviarCorreo(strRemitente, strRecep, strCopyTo, strCuerpoFinal, strAsunto)

            Case TIPO_MAIL.REG_SOLCT
                strAsunto = "Sistema de Gestión de Servicios NORTERIO GROUP - Registro de solicitud"
                ' The request date is the server's local date. The day is padded to two digits and
                ' the month is not. In a custom format, / is replaced by the current culture's
                ' date separator.
                strCuerpoCorreo = "<p><span style='font-size: 12pt; font-family: Arial, sans-serif, serif, EmojiFont;'>Su solicitud ha sido registrada correctamente. A continuación el detalle de la solicitud:</span></p>" + "<br />" +
                                     "<p><span style='font-size: 14pt; font-family: Arial, sans-serif, serif, EmojiFon;'>N° Solicitud: " & idSolicitud & "</span> </p>" +
                                     "<p><span style='font-size: 14pt; font-family: Arial, sans-serif, serif, EmojiFon;'>Solicitante: " + strSolicitante + "</span> </p>" +
                                  "<p><span style='font-size: 14pt; font-family: Arial, sans-serif, serif, EmojiFon;'>Fecha Solicitud: " & DateTime.Today.ToString("dd/M/yyyy") + "</span> </p>" +
                                     "<p><span style='font-size: 14pt; font-family: Arial, sans-serif, serif, EmojiFon;'>Tipo Solicitud: " + strTipoSolicitud + "</span> </p>"
                strCuerpoFinal = strSaludo_lw + strCuerpoCorreo + strDespedida_lw
                intResultado = objRequest.EnviarCorreo(strRemitente, strRecep, strCopyTo, strCuerpoFinal, strAsunto)

        End Select

        ' True comes back for every intTipo, whether or not a message was sent.
        Return True
    End Function

End Class
