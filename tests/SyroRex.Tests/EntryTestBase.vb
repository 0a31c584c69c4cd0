Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' What the restaurant, shop and recipe tests share: a signed-in member, a stem that keeps this
''' test's names apart from others', and the tagging flow of the three details pages.
''' </summary>
Public MustInherit Class EntryTestBase
    Protected ReadOnly Member As New Browser()
    Protected ReadOnly Stem As String = Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New()
        Member.SignUp()
    End Sub

    ''' <summary>The names that a grid on the page links to the details page with.</summary>
    Protected Shared Function Names(ByVal html As String, ByVal details As String) As String
        Return String.Join(" ", Regex.Matches(html, "<td><a href=['""]" & details & "\?ID=\d+['""]>([^<]*)<").Select(Function(m) m.Groups(1).Value))
    End Function

    Protected Function Listed(ByVal path As String, ByVal details As String) As String
        Return Names(Member.Open(path), details)
    End Function

    ''' <summary>
    ''' Tags "Other" with a new tag, then "Tagged" with that tag checked and two new ones: the
    ''' list by each new tag shows "Tagged" only, the one by the checked tag both. Then "Other"
    ''' with a checked tag alone.
    ''' </summary>
    Protected Sub AssertTagging(ByVal details As String, ByVal button As String, ByVal list As String, ByVal tagged As String, ByVal other As String)
        Member.Open(details & "?ID=" & other)
        Member.Post({{"tb_tags", "old" & Stem}, {button, "Tag"}})
        Member.Open(details & "?ID=" & tagged)
        Dim box As String() = Member.CheckBox("old" & Stem)
        Member.Post({{"tb_tags", "new" & Stem & ",two" & Stem}, {button, "Tag"}, {box(0), box(1)}})

        For Each tag As String In {"new", "two"}
            Assert.Equal("Tagged " & Stem, Listed(list & "?Tag=" & tag & Stem, details))
        Next
        Dim both As String = Listed(list & "?Tag=old" & Stem, details)
        Assert.Contains("Tagged " & Stem, both)
        Assert.Contains("Other " & Stem, both)
        Assert.Contains("Tag=two" & Stem & """>two" & Stem & "</a>", Member.Html)

        ' A checked tag is saved with no new ones typed, too.
        Member.Open(details & "?ID=" & other)
        box = Member.CheckBox("two" & Stem)
        Member.Post({{button, "Tag"}, {box(0), box(1)}})
        Assert.Contains("Other " & Stem, Listed(list & "?Tag=two" & Stem, details))
    End Sub
End Class
