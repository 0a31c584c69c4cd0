''' <summary>
''' Page class whose load handler does nothing.
''' </summary>
Public Class RestaurantsByTag
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
