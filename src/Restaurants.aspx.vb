' Lists restaurants using a query chosen by the Tag request parameter. Helpers wrap search words
' in highlight spans and turn a numeric rating into stars.
Imports System.Text.RegularExpressions
Imports System.Web.UI

Public Class Restaurants
    Inherits System.Web.UI.Page

    Dim SearchString As String = ""
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' In VB a string compared with Nothing using = is also true when the string is empty, so a
        ' missing or blank Tag falls back to listing every restaurant.
        If Request.Params("Tag") = Nothing Or Request.Params("Tag") = "" Then
            RestaurantsDB.SelectCommand = "SELECT * FROM Restaurants"
        Else
            RestaurantsDB.SelectCommand = "SELECT DISTINCT [Menu], [URL], [RestaurantName], [PostCode], [ID], [Photo], [LastReviewDate], [PriceBracket], [Rating] FROM [RestaurantTagView] WHERE ([Tag] = ?)"

        End If



    End Sub

    ''' <summary>
    ''' Example: a search of "pizza bar" builds the pattern pizza|bar, so "Pizza Barn" becomes
    ''' &lt;span class=highlight&gt;Pizza&lt;/span&gt; &lt;span
    ''' class=highlight&gt;Bar&lt;/span&gt;n; an empty or all-space box returns the text unchanged.
    ''' </summary>
    Public Function HighlightText(ByVal InputTxt As String) As String
        Dim SearchStr As String = tb_Search.Text
        Dim Words As String() = SearchStr.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If Words.Length = 0 Then
            Return InputTxt
        End If
        For i As Integer = 0 To Words.Length - 1
            ' Escaping keeps characters such as . or ( in a search word literal instead of being
            ' read as regex syntax.
            Words(i) = Regex.Escape(Words(i))
        Next
        ' Setup the regular expression and add the Or operator.
        Dim RegExp As New Regex(String.Join("|", Words), RegexOptions.IgnoreCase)
        ' Highlight keywords by calling the 
        ' delegate each time a keyword is found.
        Return RegExp.Replace(InputTxt, AddressOf ReplaceKeyWords)
    End Function

    Public Function ReplaceKeyWords(ByVal m As Match) As String
        Return "<span class=highlight>" & m.Value & "</span>"
    End Function


    Protected Sub btnSearch_Click(sender As Object, e As ImageClickEventArgs)

        SearchString = tb_Search.Text

    End Sub


    Protected Sub btnClearSearch_Click(sender As Object, e As ImageClickEventArgs)
        ' HighlightText reads the box directly, so clearing it before the rebind means later calls
        ' return their input unchanged.
        tb_Search.Text = ""
        SearchString = ""
        GridView1.DataBind()
    End Sub

    ''' <summary>
    ''' Appends one asterisk per rating point, so 3 gives "***"; zero or a negative rating gives an
    ''' empty string because the loop never runs.
    ''' </summary>
    Protected Function getRating(ByVal rating As Integer)
        Dim CurrentCount As Integer = 0
        Dim RatingStr As String = ""

        For CurrentCount = 1 To rating
            RatingStr = RatingStr & "*"
        Next

        Return RatingStr
    End Function

End Class
