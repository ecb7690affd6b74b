Option Strict On
Option Explicit On

Partial Public Class solicitud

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
    '''Control ScriptManager1.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''Control UpdatePanel1.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Control chkNacFligthID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents chkNacFligthID As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control chkInterFligthID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents chkInterFligthID As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control lstCiudadOrigenID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstCiudadOrigenID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control lstCiudadDestinoID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstCiudadDestinoID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control inpCantPaxID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents inpCantPaxID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control lstClaseID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstClaseID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control lstLaID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstLaID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control grvPaxCorpID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents grvPaxCorpID As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Control lstCiudadID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstCiudadID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control inpCantHspdsID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents inpCantHspdsID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control lstOrigenFlHtlID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstOrigenFlHtlID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control lstDstnoFlHtlID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstDstnoFlHtlID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control lstCiudadDstnoFlHtlID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstCiudadDstnoFlHtlID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control inpChkinFlHtlID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents inpChkinFlHtlID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control inpChkOutFlHtlID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents inpChkOutFlHtlID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control Text1.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents Text1 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control lstClaseFlHtlID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstClaseFlHtlID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control lstLaFlHtlID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents lstLaFlHtlID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control pnlLiAdicID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents pnlLiAdicID As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Control dvAdcAlmuerzoID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcAlmuerzoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcAlqVhclID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcAlqVhclID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcAstncID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcAstncID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcBbdAlchID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcBbdAlchID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcCenaID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcCenaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcDesynID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcDesynID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcHotelID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcHotelID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcLavndID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcLavndID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcLlmdIntID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcLlmdIntID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcLlmdLocID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcLlmdLocID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcLlmdNacID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcLlmdNacID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcMiniBarID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcMiniBarID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control dvAdcTrasladoID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents dvAdcTrasladoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control ctrFooterID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents ctrFooterID As Global.GarveNo.ctr_footer
End Class
