Imports System.Text.RegularExpressions
Imports Xunit

Public Class RestaurantTests
    Inherits EntryTestBase

    ''' <summary>Adds a restaurant as the member and returns its ID, read off the list.</summary>
    Private Function Add(ByVal name As String, ByVal rating As Integer, Optional ByVal files As Object(,) = Nothing) As String
        Member.Open("AddRestaurant.aspx")
        ' r_Rating is the Rating control's ID, and Post turns the integer into text, which the
        ' control parses back.
        Member.Post({{"tb_RestaurantName", name}, {"tb_PostCode", "0150"}, {"tb_Description", "Dedicated fryer"}, {"r_Rating", rating},
                     {"rbl_PriceBracket", "Medium"}, {"tb_URL", "http://example.org"}, {"btn_AddRestaurant", "Add restaurant"}}, files)
        Assert.EndsWith("/confirmation.aspx", Member.Url.AbsolutePath)
        ' Restaurant list links quote their href with single quotes, unlike the recipe and shop
        ' lists.
        Return Regex.Match(Member.Open("Restaurants.aspx"), "ID=(\d+)'>" & name & "<").Groups(1).Value
    End Function

    <Fact>
    Public Sub AddedRestaurantsAreListedWithStarsReviewDateAndUploads()
        ' The picture and the menu are uploaded together; each is read back later and compared
        ' byte for byte.
        Add("Roma " & Stem, 4, {{"f_Picture", New Byte() {7, 7}, "roma.jpg"}, {"f_Menu", New Byte() {9}, "menu.pdf"}})
        Add("Oslo " & Stem, 2)
        Dim today As String = DateTime.Today.ToString("yyyy-MM-dd")
        ' Member.Html is still the Restaurants.aspx page that the second Add opened, so both rows
        ' are checked there: a rating of 4 gives four asterisks, and the review date is today in
        ' yyyy-MM-dd.
        Assert.Matches("Roma " & Stem & "</a></td><td>0150</td><td>\*\*\*\*</td><td>" & today, Member.Html)
        Assert.Matches("Oslo " & Stem & "</a></td><td>0150</td><td>\*\*</td><td>" & today, Member.Html)

        ' The first Add's returned ID is not kept, so the Roma ID is read again from the list's
        ' link.
        Dim details As String = Member.Open("RestaurantsDetail.aspx?ID=" & Regex.Match(Member.Html, "ID=(\d+)'>Roma").Groups(1).Value)
        Assert.Equal(New Byte() {7, 7}, Member.Download(Regex.Match(details, "<img src=""(Pictures/[^""]+)""").Groups(1).Value))
        ' The menu appears as a link under Menus/, not as an image.
        Assert.Equal(New Byte() {9}, Member.Download(Regex.Match(details, "href=""(Menus/[^""]+)""").Groups(1).Value))
    End Sub

    <Fact>
    Public Sub CheckedAndNewTagsListTheRestaurantUnderThoseTagsOnly()
        AssertTagging("RestaurantsDetail.aspx", "Button1", "Restaurants.aspx", Add("Tagged " & Stem, 3), Add("Other " & Stem, 3))
        ' New tags also list the restaurant on RestaurantsByTag.aspx.
        Assert.Equal("Tagged " & Stem, Listed("RestaurantsByTag.aspx?Tag=new" & Stem, "RestaurantsDetail.aspx"))
    End Sub

    <Fact>
    Public Sub CommentWithRatingsShowsInTheDetails()
        Member.Open("RestaurantsDetail.aspx?ID=" & Add("Commented " & Stem, 5))
        Dim html As String = Member.Post({{"tb_CommentTitle", "Safe"}, {"tb_Comment", "No cross-contamination"}, {"rbl_GFRating", "5"},
                                         {"rbl_FoodQuality", "4"}, {"rbl_PriceBracket", "High"}, {"rbl_Rating", "3"}, {"btn_SubmitComment", "Submit"}})
        ' The six values appear in one row, in the order title, comment, gluten-free rating, food
        ' quality, price bracket, rating.
        Assert.Contains("<td>Safe</td><td>No cross-contamination</td><td>5</td><td>4</td><td>High</td><td>3</td>", html)
        ' The ID is read from the current query and the page is opened with a fresh GET, which
        ' shows that the comment was stored and not only echoed back.
        Assert.Contains("Safe</td>", Member.Open("RestaurantsDetail.aspx?ID=" & Regex.Match(Member.Url.Query, "\d+").Value))
    End Sub

    <Fact>
    Public Sub SearchShowsOnlyMatchingNamesHighlightedAndClearShowsAllAgain()
        Add("Alpha " & Stem, 1)
        Add("Beta " & Stem, 1)
        ' btn_Search is an image button, so its click point is posted as .x and .y, and FieldName
        ' keeps that suffix on the full field name.
        Member.Post({{"tb_Search", "pha " & Stem}, {"btn_Search.x", "3"}, {"btn_Search.y", "3"}})
        ' Each search word is highlighted on its own: "pha" inside Alpha and the stem, with the
        ' space between them left plain.
        Assert.Contains("Al<span class=highlight>pha</span> <span class=highlight>" & Stem & "</span>", Member.Html)
        Assert.DoesNotContain("Beta", Member.Html)
        ' Clearing is posted from the search results page.
        Member.Post({{"btn_ClearSearch.x", "3"}, {"btn_ClearSearch.y", "3"}})
        Assert.Contains("Alpha " & Stem, Names(Member.Html, "RestaurantsDetail.aspx"))
        Assert.Contains("Beta " & Stem, Names(Member.Html, "RestaurantsDetail.aspx"))
    End Sub

    <Fact>
    Public Sub DetailsWithoutIdShowTheListAndViewedDetailsShowOnTheProfile()
        ' Without an ID, the details page redirects to the restaurant list.
        Member.Open("RestaurantsDetail.aspx")
        Assert.EndsWith("/Restaurants.aspx", Member.Url.AbsolutePath)
        Dim id As String = Add("Viewed " & Stem, 2)
        Member.Open("RestaurantsDetail.aspx?ID=" & id)
        ' The base class never keeps the member's name, so it is read from the Welcome span.
        Dim name As String = Regex.Match(Member.Html, "Welcome <span>([^<]*)").Groups(1).Value
        ' A viewed restaurant appears as a link on the viewer's profile.
        Assert.Contains("RestaurantsDetail.aspx?ID=" & id & """>Viewed " & Stem, Member.Open("Profile.aspx?UserName=" & name))
    End Sub

End Class
