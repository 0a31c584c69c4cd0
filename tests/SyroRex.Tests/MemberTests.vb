Imports Xunit

Public Class MemberTests

    <Fact>
    Public Sub RegisteringSignsInOnAnEmptyProfileEditor()
        Dim browser As New Browser()
        Dim name As String = browser.SignUp()
        Assert.EndsWith("/EditProfile.aspx", browser.Url.AbsolutePath)
        Assert.Contains("Welcome <span>" & name & "</span>", browser.Html)
        ' The first-name box renders with no value attribute, so a new member's editor starts
        ' blank.
        Assert.Matches("name=""[^""]*tb_FirstName"" id=""[^""]*"" />", browser.Html)
        ' A profile with nothing saved yet shows its empty values as non-breaking spaces.
        Assert.Contains("<td>&nbsp;</td>", browser.Open("Profile.aspx?UserName=" & name))
    End Sub

    <Fact>
    Public Sub SavedProfileShowsItsValuesAndKeepsItsPictureWhenSavedWithoutOne()
        Dim browser As New Browser()
        Dim name As String = browser.SignUp()
        ' Four bytes are enough for the picture, because Download reads the saved file back and
        ' compares it byte for byte.
        Dim picture As Byte() = {1, 2, 3, 4}
        Dim html As String = browser.Post({{"tb_FirstName", "Ada"}, {"tb_LastName", "Lind"}, {"tb_Details", "Coeliac"}, {"tb_FavRestaurant", "Roma"},
                                          {"tb_FavShop", "Corner"}, {"tb_Hometown", "Bergen"}, {"tb_Glutenfreesince", "2019"}, {"btn_Update", "Update"}},
                                         {{"f_Picture", picture, "me.jpg"}})
        ' A successful update redirects to the member's public profile.
        Assert.Equal("/Profile.aspx?UserName=" & name, browser.Url.PathAndQuery)
        For Each value As String In {"Ada", "Lind", "Coeliac", "Roma", "Corner", "Bergen", "2019"}
            Assert.Contains("<td>" & value & "</td>", html)
        Next
        ' The picture's path is taken from the profile page's img tag and then fetched through the
        ' site.
        Dim image As String = Text.RegularExpressions.Regex.Match(html, "<img src=""(Pictures/[^""]+)""").Groups(1).Value
        Assert.Equal(picture, browser.Download(image))

        browser.Open("EditProfile.aspx")
        Assert.Contains("value=""Bergen""", browser.Html)
        ' Only the first name is posted, with no file, and the test expects the earlier hometown
        ' and picture to survive.
        html = browser.Post({{"tb_FirstName", "Ida"}, {"btn_Update", "Update"}})
        Assert.Contains("<td>Ida</td>", html)
        Assert.Contains("<td>Bergen</td>", html)
        Assert.Contains("<img src=""" & image & """", html)
    End Sub

    <Fact>
    Public Sub LogOutThenOnlyTheRightPasswordLogsInAndReturnsToThePageAskedFor()
        Dim browser As New Browser()
        Dim name As String = browser.SignUp()
        ' HeadLoginStatus is the control ID of the log-out link, and PostBack fires the
        ' __doPostBack target that ends with it.
        browser.PostBack("HeadLoginStatus")
        Assert.Contains(">Log In</a>", browser.Html)

        browser.Open("EditProfile.aspx")
        ' ReturnUrl carries the requested path URL-encoded (%2f is /), and the register link
        ' passes it on.
        Assert.Equal("/Login.aspx?ReturnUrl=%2fEditProfile.aspx", browser.Url.PathAndQuery)
        Assert.Contains("href=""Register.aspx?ReturnUrl=%2fEditProfile.aspx""", browser.Html)
        ' A wrong password keeps the visitor on the login page with a failure message.
        browser.Post({{"UserName", name}, {"Password", "wrong!11"}, {"LoginButton", "Log In"}})
        Assert.Contains("not successful", browser.Html)
        ' The right password follows ReturnUrl back to EditProfile.aspx.
        browser.Post({{"UserName", name}, {"Password", "secret!1"}, {"LoginButton", "Log In"}})
        Assert.EndsWith("/EditProfile.aspx", browser.Url.AbsolutePath)
        Assert.Contains("Welcome <span>" & name & "</span>", browser.Html)
    End Sub

    <Fact>
    Public Sub AfterAPasswordChangeOnlyTheNewPasswordLogsIn()
        Dim browser As New Browser()
        Dim name As String = browser.SignUp()
        browser.Open("ChangePassword.aspx")
        browser.Post({{"CurrentPassword", "secret!1"}, {"NewPassword", "better!2"}, {"ConfirmNewPassword", "better!2"}, {"ChangePasswordPushButton", "Change Password"}})
        ' The change is confirmed first; only then does the browser land on
        ' ChangePasswordSuccess.aspx.
        browser.Post({{"ContinuePushButton", "Continue"}})
        Assert.EndsWith("/ChangePasswordSuccess.aspx", browser.Url.AbsolutePath)

        ' Each pair is a password and the path that a fresh visitor ends on after trying it: the
        ' old password stays on Login.aspx, and the new one reaches default.aspx.
        For Each attempt As String() In {({"secret!1", "/Login.aspx"}), ({"better!2", "/default.aspx"})}
            Dim visitor As New Browser()
            visitor.Open("Login.aspx")
            visitor.Post({{"UserName", name}, {"Password", attempt(0)}, {"LoginButton", "Log In"}})
            Assert.Equal(attempt(1), visitor.Url.AbsolutePath)
        Next
    End Sub

    <Fact>
    Public Sub EditButtonShowsOnTheOwnProfileOnlyAndOpensTheEditor()
        Dim owner As New Browser()
        Dim name As String = owner.SignUp()
        Dim other As New Browser()
        other.SignUp()
        ' A different signed-in member must not get the edit button on someone else's profile.
        Assert.DoesNotContain("btn_EditProfile", other.Open("Profile.aspx?UserName=" & name))
        owner.Open("Profile.aspx?UserName=" & name)
        ' This posts from the owner's own profile page, so the button exists on it.
        owner.Post({{"btn_EditProfile", "Edit profile"}})
        Assert.EndsWith("/EditProfile.aspx", owner.Url.AbsolutePath)
    End Sub

End Class
