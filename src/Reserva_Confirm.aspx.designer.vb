Option Strict On
Option Explicit On

Partial Public Class reserva_confirm

    '''<summary>
    '''Control form1.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Control ctrHeaderID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents ctrHeaderID As Global.GarveNo.ctr_header

    '''<summary>
    '''Control lblTipoID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblTipoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control lblCiudadID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblCiudadID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control lblHotelID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblHotelID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control lblFecSlctID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblFecSlctID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control lblChkInID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblChkInID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control lblChkOutID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblChkOutID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control lblCantHspdsID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lblCantHspdsID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control plhHpdsID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents plhHpdsID As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''Control plhAdicionalesID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents plhAdicionalesID As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''Control img_corpLogoID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents img_corpLogoID As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''Control lbl_corpNameID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lbl_corpNameID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control lbl_corpSlctntID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lbl_corpSlctntID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control ctrFooterID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents ctrFooterID As Global.GarveNo.ctr_footer
End Class
