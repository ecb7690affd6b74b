Option Strict On
Option Explicit On


Partial Public Class Confim_Tkt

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
    '''lb_dtSolctdID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lb_dtSolctdID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lb_tipoTktID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lb_tipoTktID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lb_origenID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lb_origenID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lb_destinoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lb_destinoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lb_dtIdaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lb_dtIdaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lb_dtVueltaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lb_dtVueltaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lb_claseID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lb_claseID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lb_laID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lb_laID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
End Class
