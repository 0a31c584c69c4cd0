Option Strict On
Option Explicit On


Partial Public Class AddShop

    '''<summary>
    '''tb_ShopName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_ShopName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_PostCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_PostCode As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_Description control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_Description As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''f_Photo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents f_Photo As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''rbl_Rating control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rbl_Rating As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''tb_ShopLastReviewDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_ShopLastReviewDate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''e_ShopLastReviewDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents e_ShopLastReviewDate As Global.AjaxControlToolkit.CalendarExtender

    '''<summary>
    '''tb_URL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_URL As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btn_AddShop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_AddShop As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ToolkitScriptManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ToolkitScriptManager1 As Global.AjaxControlToolkit.ToolkitScriptManager
End Class
