' Points the register link at Register.aspx and passes this page's ReturnUrl along, URL-encoded as
' one query value.
Imports System.Web

Public Partial Class Login
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RegisterHyperLink.NavigateUrl = "Register.aspx?ReturnUrl=" & HttpUtility.UrlEncode(Request.QueryString("ReturnUrl"))
    End Sub
End Class
