Option Strict On
Option Explicit On


Partial Public Class solicitud1

    '''<summary>
    '''form1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ctrHeaderID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ctrHeaderID As Global.GarveNo.ctr_header

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''lstTipoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstTipoID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''inpIdaVltaNacID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpIdaVltaNacID As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''inpIdaNacID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpIdaNacID As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''inpOrgnID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpOrgnID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hfCdadOrgnID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfCdadOrgnID As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''inpDstnoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpDstnoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hfCdadDstnID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfCdadDstnID As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''inpFecIdaNacID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpFecIdaNacID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dv_fecVltaNacID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_fecVltaNacID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''inpFecVltaNacID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpFecVltaNacID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Panel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Panel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''grvPaxID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grvPaxID As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''lstClaseID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstClaseID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lstLaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstLaID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lstMotivoFlightID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstMotivoFlightID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''chk_adc01ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chk_adc01ID As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''lblchk01 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblchk01 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''chk_adc02ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chk_adc02ID As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''lblchk02 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblchk02 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''chk_adc03ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chk_adc03ID As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''lblchk03 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblchk03 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''chk_adc05ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chk_adc05ID As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''lblchk05 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblchk05 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''chk_adc06ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chk_adc06ID As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''lblchk06 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblchk06 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtObservID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtObservID As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''plhAlert control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents plhAlert As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''lnk_SolicitanteCorpID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lnk_SolicitanteCorpID As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''ctrFooterID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ctrFooterID As Global.GarveNo.ctr_footer

    '''<summary>
    '''btnRegSlctdID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnRegSlctdID As Global.System.Web.UI.HtmlControls.HtmlButton
End Class
