Imports System.Text.RegularExpressions
Imports Xunit

Public Class RecipeTests
    Inherits EntryTestBase

    ''' <summary>Adds a recipe as the member and returns its ID, read off the list.</summary>
    Private Function Add(ByVal title As String, Optional ByVal files As Object(,) = Nothing) As String
        Member.Open("AddRecipe.aspx")
        ' The recipe text holds a line feed, which the details test expects to see unchanged
        ' inside its table cell.
        Member.Post({{"tb_Title", title}, {"tb_Recipe", "Mix rice flour" & vbLf & "Bake"}, {"Button1", "Add recipe"}}, files)
        Assert.EndsWith("/confirmation.aspx", Member.Url.AbsolutePath)
        ' The ID comes from the list link whose text is exactly the title; recipe links quote the
        ' href with double quotes.
        Return Regex.Match(Member.Open("RecipeList.aspx"), "ID=(\d+)"">" & title & "<").Groups(1).Value
    End Function

    <Fact>
    Public Sub AddedRecipesAreListedWithTheirPhoto()
        ' The photo is two bytes, checked after download against what was sent.
        Dim id As String = Add("Bread " & Stem, {{"f_Photo", New Byte() {3, 1}, "bread.jpg"}})
        Add("Cake " & Stem)
        ' Listed leaves the recipe list in Member.Html, so the next line checks the same page.
        Assert.Contains("Bread " & Stem, Listed("RecipeList.aspx", "RecipeDetails.aspx"))
        Assert.Contains("Cake " & Stem, Member.Html)
        Dim details As String = Member.Open("RecipeDetails.aspx?ID=" & id)
        Assert.Contains("<td>Mix rice flour" & vbLf & "Bake</td>", details)
        Assert.Equal(New Byte() {3, 1}, Member.Download(Regex.Match(details, "<img src=""(Pictures/[^""]+)""").Groups(1).Value))
    End Sub

    <Fact>
    Public Sub CheckedAndNewTagsListTheRecipeUnderThoseTagsOnly()
        ' Arguments run left to right, so "Tagged" is added before "Other", and btn_Tag is the
        ' details page's tag button.
        AssertTagging("RecipeDetails.aspx", "btn_Tag", "RecipeList.aspx", Add("Tagged " & Stem), Add("Other " & Stem))
    End Sub

    <Fact>
    Public Sub CommentsShowTheirRatingAsStars()
        Member.Open("RecipeDetails.aspx?ID=" & Add("Rated " & Stem))
        ' The second comment is posted from the page that the first one answered with.
        Member.Post({{"tb_CommentTitle", "Tasty"}, {"tb_Comment", "Crispy"}, {"rbl_Rating", "4"}, {"btn_submit", "Submit"}})
        Dim html As String = Member.Post({{"tb_CommentTitle", "Dry"}, {"tb_Comment", "Too long"}, {"rbl_Rating", "2"}, {"btn_submit", "Submit"}})
        ' A rating is shown as that many asterisks: 4 gives ****, and 2 gives **.
        Assert.Contains("<td>Tasty</td><td>Crispy</td><td>****</td>", html)
        Assert.Contains("<td>Dry</td><td>Too long</td><td>**</td>", html)
    End Sub

    <Fact>
    Public Sub RecipeOpenedTwiceIsFirstAmongTheMostViewedAndNoIdShowsTheList()
        Dim id As String = Add("Popular " & Stem)
        Member.Open("RecipeDetails.aspx?ID=" & id)
        Member.Open("RecipeDetails.aspx?ID=" & id)
        ' Two visits give "(2 views)", and the recipe must be the first item of the ordered
        ' most-viewed list.
        Assert.Matches("<ol><li><a href=""RecipeDetails.aspx\?ID=" & id & """>Popular " & Stem & "</a> \(2 views\)", Member.Open("RecipeList.aspx"))
        ' Without an ID, the details page redirects to the list.
        Member.Open("RecipeDetails.aspx")
        Assert.EndsWith("/RecipeList.aspx", Member.Url.AbsolutePath)
    End Sub

End Class
