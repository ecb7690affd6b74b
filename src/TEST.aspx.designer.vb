Partial Public Class TEST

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
    '''ctrAddPAxTktID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ctrAddPAxTktID As Global.GarveNo.ctr_addPaxTkt

    '''<summary>
    '''chkAlqVhclID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkAlqVhclID As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''chkAstncID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkAstncID As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''chkHotelID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkHotelID As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''chkTrasladoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkTrasladoID As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''chkTipoAlmtoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkTipoAlmtoID As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''dv_ModalID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_ModalID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''dv_ModalShowID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_ModalShowID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_titulo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_titulo As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''dv_contentID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_contentID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''grvPaxCorpID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grvPaxCorpID As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''btn_modalConfID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_modalConfID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''btn_modalCanclID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_modalCanclID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''lnk_cancelarID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lnk_cancelarID As Global.System.Web.UI.HtmlControls.HtmlAnchor
End Class
