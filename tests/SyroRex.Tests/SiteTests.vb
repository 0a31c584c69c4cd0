Imports Xunit

Public Class SiteTests

    <Fact>
    Public Sub HomePageRendersThroughTheMasterWithMenuAndBreadcrumb()
        Dim html As String = New Browser().Open("")
        Assert.Contains("Welcome to SyroRex", html)
        ' Doubled quotes are Visual Basic's escape for one quote, so this matches the menu
        ' anchor's href and link text together.
        Assert.Contains("href=""/Forum.aspx"">Forum</a>", html)
        Assert.Contains("href=""/Restaurants.aspx"">Restaurants</a>", html)
        Assert.Contains("<span>Home</span>", html)
        Assert.Contains(">Log In</a>", html)
    End Sub

    <Fact>
    Public Sub SiteMapListsThePagesOfTheSiteMapFile()
        Dim html As String = New Browser().Open("SiteMap.aspx")
        For Each page As String In {"Default", "Restaurants", "AddRestaurant", "ShopList", "AddShop", "RecipeList", "AddRecipe",
                                    "Forum", "EditProfile", "ChangePassword", "About", "SiteMap"}
            ' The pattern accepts any tree node id digits and any class, so only the href
            ' identifies each listed page.
            Assert.Matches("TreeView1_[0-9_]*_txt"" class=""[^""]*"" href=""/" & page & ".aspx""", html)
        Next
        ' The breadcrumb renders the current page as a plain span.
        Assert.Contains("<span>Site map</span>", html)
    End Sub

End Class
