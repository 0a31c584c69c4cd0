''' <summary>
''' A page class whose load handler runs no code at all.
''' </summary>
Public Class confirmation
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
