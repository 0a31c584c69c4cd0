Option Strict On
Option Explicit On


Partial Public Class EditProfile

    '''<summary>
    '''tb_FirstName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_FirstName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_LastName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_LastName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_Details control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_Details As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''f_Picture control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents f_Picture As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''tb_FavRestaurant control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_FavRestaurant As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_FavShop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_FavShop As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_Hometown control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_Hometown As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_Glutenfreesince control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_Glutenfreesince As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_GlutenFreeSinceWithCalendar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_GlutenFreeSinceWithCalendar As Global.AjaxControlToolkit.CalendarExtender

    '''<summary>
    '''btn_Update control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_Update As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ToolkitScriptManager1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ToolkitScriptManager1 As Global.AjaxControlToolkit.ToolkitScriptManager
End Class
