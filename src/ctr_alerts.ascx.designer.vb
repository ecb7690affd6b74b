Partial Public Class ctrAlerts

    '''<summary>
    '''dv_alertErrorID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_alertErrorID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''dv_alertProcsID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_alertProcsID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
End Class
