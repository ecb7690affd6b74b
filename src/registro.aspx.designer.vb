Option Strict On
Option Explicit On


Partial Public Class registro

    '''<summary>
    '''Control form1.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Control inpEmailID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents inpEmailID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control inpMstryID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents inpMstryID As Global.System.Web.UI.HtmlControls.HtmlInputPassword

    '''<summary>
    '''Control inpMstryBID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents inpMstryBID As Global.System.Web.UI.HtmlControls.HtmlInputPassword

    '''<summary>
    '''Control btnRegistroID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents btnRegistroID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''Control dv_alertErrorID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dv_alertErrorID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dv_alertProcsID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dv_alertProcsID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
End Class
