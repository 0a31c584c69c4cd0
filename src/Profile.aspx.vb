' Shows the edit button only when the UserName request value matches the signed-in name. The
' button then redirects to EditProfile.aspx.
Public Partial Class Profile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Request.Params also searches form, cookie and server values, not just the query string.
        If Request.Params("UserName") = User.Identity.Name Then
            btn_EditProfile.Visible = True
        Else
            btn_EditProfile.Visible = False
        End If
    End Sub

    Protected Sub btn_EditProfile_Click(sender As Object, e As EventArgs) Handles btn_EditProfile.Click
        Response.Redirect("EditProfile.aspx")
    End Sub
End Class
