Option Strict On
Option Explicit On


Partial Public Class ctr_addPaxTkt

    '''<summary>
    '''Control dv_ModalID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dv_ModalID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dv_ModalShowID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dv_ModalShowID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control lbl_titulo.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lbl_titulo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dv_contentID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dv_contentID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control grvPaxCorpID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents grvPaxCorpID As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control btn_modalConfID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents btn_modalConfID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''Control btn_modalCanclID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents btn_modalCanclID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''Control lnk_cancelarID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lnk_cancelarID As Global.System.Web.UI.HtmlControls.HtmlAnchor
End Class
