Public Class ShopList
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'If no tags are selected OR the tags I'm picking up is a blank string, then send the select query to select all shops
        If Request.Params("Tag") = Nothing Or Request.Params("Tag") = "" Then
            ShopDB.SelectCommand = "SELECT * FROM Shops"
            'Else copy the default query in form designer and add a parameter to treat as a function 
        Else
            ShopDB.SelectCommand = "SELECT DISTINCT [ShopName], [Photo], [Rating], [LastReviewDate], [PostCode], [URL], [ID] FROM [ShopTagView] WHERE ([Tag] = ?)"
        End If

    End Sub

    Protected Function getRating(ByVal rating As Integer) As Object
        Dim star As String = ""

        For i As Integer = 1 To rating
            star = star & "*"
        Next

        getRating = star
    End Function

End Class
