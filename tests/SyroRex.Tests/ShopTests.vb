Imports System.Text.RegularExpressions
Imports Xunit

Public Class ShopTests
    Inherits EntryTestBase

    ''' <summary>Adds a shop as the member and returns its ID, read off the list.</summary>
    Private Function Add(ByVal name As String, ByVal rating As Integer, Optional ByVal files As Object(,) = Nothing) As String
        Member.Open("AddShop.aspx")
        ' The shop rating goes to rbl_Rating, while the restaurant form uses the Rating control.
        Member.Post({{"tb_ShopName", name}, {"tb_PostCode", "5003"}, {"tb_Description", "Fresh bread"}, {"rbl_Rating", rating},
                     {"tb_URL", "http://example.org"}, {"btn_AddShop", "Add shop"}}, files)
        Assert.EndsWith("/confirmation.aspx", Member.Url.AbsolutePath)
        ' Shop list links quote their href with double quotes.
        Return Regex.Match(Member.Open("ShopList.aspx"), "ID=(\d+)"">" & name & "<").Groups(1).Value
    End Function

    <Fact>
    Public Sub AddedShopsAreListedWithStarsReviewDateAndPhoto()
        Dim id As String = Add("Bakery " & Stem, 5, {{"f_Photo", New Byte() {5, 6}, "shop.jpg"}})
        Add("Grocer " & Stem, 3)
        Dim today As String = DateTime.Today.ToString("yyyy-MM-dd")
        ' \*{5} matches five asterisks for the rating of 5, and the grocer below gets three.
        Assert.Matches("Bakery " & Stem & "</a></td><td>5003</td><td>\*{5}</td><td>" & today, Member.Html)
        Assert.Matches("Grocer " & Stem & "</a></td><td>5003</td><td>\*{3}</td><td>" & today, Member.Html)
        ' The saved photo is fetched from the details page and compared with the two bytes sent.
        Dim details As String = Member.Open("ShopDetails.aspx?ID=" & id)
        Assert.Equal(New Byte() {5, 6}, Member.Download(Regex.Match(details, "<img src=""(Pictures/[^""]+)""").Groups(1).Value))
    End Sub

    <Fact>
    Public Sub CheckedAndNewTagsListTheShopUnderThoseTagsOnly()
        ' The shop's tag button is btn_TagShop.
        AssertTagging("ShopDetails.aspx", "btn_TagShop", "ShopList.aspx", Add("Tagged " & Stem, 3), Add("Other " & Stem, 3))
    End Sub

    <Fact>
    Public Sub CommentWithRatingsShowsInTheDetailsAndNoIdShowsTheList()
        Member.Open("ShopDetails.aspx?ID=" & Add("Commented " & Stem, 2))
        ' Unlike the restaurant form, the price bracket here is posted as a number.
        Dim html As String = Member.Post({{"tb_CommentTitle", "Good range"}, {"tb_Comment", "Many flours"}, {"rbl_GFRating", "4"},
                                         {"rbl_PriceBracket", "2"}, {"rbl_Availibility", "5"}, {"rbl_Range", "3"}, {"Button1", "Submit"}})
        ' The four ratings show in the order gluten-free, price, availability, range.
        Assert.Contains("<td>Good range</td><td>Many flours</td><td>4</td><td>2</td><td>5</td><td>3</td>", html)
        ' Without an ID, the details page redirects to the shop list.
        Member.Open("ShopDetails.aspx")
        Assert.EndsWith("/ShopList.aspx", Member.Url.AbsolutePath)
    End Sub

End Class
