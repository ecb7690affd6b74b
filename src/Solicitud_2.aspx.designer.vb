Partial Public Class Solicitud_2

    '''<summary>
    '''lstCiudadOrigenID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstCiudadOrigenID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lstCiudadDestinoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstCiudadDestinoID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''inpCantPaxID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpCantPaxID As Global.System.Web.UI.HtmlControls.HtmlInputText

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
    '''grvPaxCorpID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grvPaxCorpID As Global.System.Web.UI.WebControls.GridView
End Class
