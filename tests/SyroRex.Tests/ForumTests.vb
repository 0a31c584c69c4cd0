Imports Xunit

Public Class ForumTests

    <Fact>
    Public Sub PostedDiscussionsAreListedAndStayListed()
        ' A new Browser has no cookies, so the posts come from an anonymous visitor.
        Dim browser As New Browser()
        Dim first As String = "Bread " & Guid.NewGuid().ToString("N")
        Dim second As String = "Pasta " & Guid.NewGuid().ToString("N")
        browser.Open("Forum.aspx")
        browser.Post({{"tb_DiscussionTitle", first}, {"tb_Comment", "Where to buy it?"}, {"btn_Submit", "Submit"}})
        ' This post is sent from the page that the first post answered with, reusing that page's
        ' hidden fields.
        Dim html As String = browser.Post({{"tb_DiscussionTitle", second}, {"tb_Comment", "Fresh or dried?"}, {"btn_Submit", "Submit"}})
        Assert.Contains(first, html)
        Assert.Contains(second, html)
        Assert.Contains("Fresh or dried?", html)
        ' After a submit, the title box must come back empty, with no value attribute.
        Assert.DoesNotMatch("tb_DiscussionTitle"" value=", html)

        ' A second Browser has a fresh cookie jar, so seeing both titles shows that they outlive
        ' this visitor's session.
        html = New Browser().Open("Forum.aspx")
        Assert.Contains(first, html)
        Assert.Contains(second, html)
    End Sub

End Class
