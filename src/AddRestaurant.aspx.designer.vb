Partial Public Class AddRestaurant

    '''<summary>
    '''tb_RestaurantName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_RestaurantName As Global.System.Web.UI.WebControls.TextBox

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
    '''f_Picture control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents f_Picture As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''f_Menu control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents f_Menu As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''r_Rating control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents r_Rating As Global.AjaxControlToolkit.Rating

    '''<summary>
    '''tb_RestaurantLastReviewDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_RestaurantLastReviewDate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''e_RestaurantLastReviewDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents e_RestaurantLastReviewDate As Global.AjaxControlToolkit.CalendarExtender

    '''<summary>
    '''rbl_PriceBracket control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rbl_PriceBracket As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''tb_URL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_URL As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btn_AddRestaurant control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_AddRestaurant As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ToolkitScriptManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ToolkitScriptManager1 As Global.AjaxControlToolkit.ToolkitScriptManager
End Class
