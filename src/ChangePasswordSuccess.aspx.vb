' Page class with an empty load handler, adding no server-side behavior.
Imports System.Web.UI.WebControls

Public Class ChangePasswordSuccess
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
