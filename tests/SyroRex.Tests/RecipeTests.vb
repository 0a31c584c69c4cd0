Imports System.Text.RegularExpressions
Imports Xunit

Public Class RecipeTests

    Private ReadOnly Member As New Browser()
    Private ReadOnly Stem As String = Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New()
        Member.SignUp()
    End Sub

    ''' <summary>Adds a recipe as the member and returns its ID, read off the list.</summary>
    Private Function Add(ByVal title As String, Optional ByVal files As Object(,) = Nothing) As String
        Member.Open("AddRecipe.aspx")
        Member.Post({{"tb_Title", title}, {"tb_Recipe", "Mix rice flour" & vbLf & "Bake"}, {"Button1", "Add recipe"}}, files)
        Assert.EndsWith("/confirmation.aspx", Member.Url.AbsolutePath)
        Return Regex.Match(Member.Open("RecipeList.aspx"), "ID=(\d+)"">" & title & "<").Groups(1).Value
    End Function

    Private Function Listed(ByVal path As String) As String
        Return String.Join(" ", Regex.Matches(Member.Open(path), "<td><a href=""RecipeDetails.aspx\?ID=\d+"">([^<]*)<").Select(Function(m) m.Groups(1).Value))
    End Function

    <Fact>
    Public Sub AddedRecipesAreListedWithTheirPhoto()
        Dim id As String = Add("Bread " & Stem, {{"f_Photo", New Byte() {3, 1}, "bread.jpg"}})
        Add("Cake " & Stem)
        Assert.Contains("Bread " & Stem, Listed("RecipeList.aspx"))
        Assert.Contains("Cake " & Stem, Member.Html)
        Dim details As String = Member.Open("RecipeDetails.aspx?ID=" & id)
        Assert.Contains("<td>Mix rice flour" & vbLf & "Bake</td>", details)
        Assert.Equal(New Byte() {3, 1}, Member.Download(Regex.Match(details, "<img src=""(Pictures/[^""]+)""").Groups(1).Value))
    End Sub

    <Fact>
    Public Sub CheckedAndNewTagsListTheRecipeUnderThoseTagsOnly()
        Dim tagged As String = Add("Tagged " & Stem)
        Dim other As String = Add("Other " & Stem)
        Member.Open("RecipeDetails.aspx?ID=" & other)
        Member.Post({{"tb_tags", "old" & Stem}, {"btn_Tag", "Tag"}})

        Member.Open("RecipeDetails.aspx?ID=" & tagged)
        Dim box As String() = Member.CheckBox("old" & Stem)
        Member.Post({{"tb_tags", "new" & Stem & ",two" & Stem}, {"btn_Tag", "Tag"}, {box(0), box(1)}})

        Assert.Equal("Tagged " & Stem, Listed("RecipeList.aspx?Tag=new" & Stem))
        Assert.Equal("Tagged " & Stem, Listed("RecipeList.aspx?Tag=two" & Stem))
        Dim both As String = Listed("RecipeList.aspx?Tag=old" & Stem)
        Assert.Contains("Tagged " & Stem, both)
        Assert.Contains("Other " & Stem, both)
        Assert.Contains("Tag=two" & Stem & """>two" & Stem & "</a>", Member.Html)
    End Sub

    <Fact>
    Public Sub CommentsShowTheirRatingAsStars()
        Member.Open("RecipeDetails.aspx?ID=" & Add("Rated " & Stem))
        Member.Post({{"tb_CommentTitle", "Tasty"}, {"tb_Comment", "Crispy"}, {"rbl_Rating", "4"}, {"btn_submit", "Submit"}})
        Dim html As String = Member.Post({{"tb_CommentTitle", "Dry"}, {"tb_Comment", "Too long"}, {"rbl_Rating", "2"}, {"btn_submit", "Submit"}})
        Assert.Contains("<td>Tasty</td><td>Crispy</td><td>****</td>", html)
        Assert.Contains("<td>Dry</td><td>Too long</td><td>**</td>", html)
    End Sub

    <Fact>
    Public Sub RecipeOpenedTwiceIsFirstAmongTheMostViewedAndNoIdShowsTheList()
        Dim id As String = Add("Popular " & Stem)
        Member.Open("RecipeDetails.aspx?ID=" & id)
        Member.Open("RecipeDetails.aspx?ID=" & id)
        Assert.Matches("<ol><li><a href=""RecipeDetails.aspx\?ID=" & id & """>Popular " & Stem & "</a> \(2 views\)", Member.Open("RecipeList.aspx"))
        Member.Open("RecipeDetails.aspx")
        Assert.EndsWith("/RecipeList.aspx", Member.Url.AbsolutePath)
    End Sub

End Class
