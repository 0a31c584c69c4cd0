' Stand-in for the AjaxControlToolkit controls that the pages use, written for this site: they do
' their work on the server with plain HTML and no client script.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace AjaxControlToolkit

    ''' <summary>The toolkit's script manager; a plain ScriptManager.</summary>
    Public Class ToolkitScriptManager
        Inherits ScriptManager
    End Class

    ''' <summary>Shows SelectedDate, in Format, in its target TextBox while that box is empty.</summary>
    Public Class CalendarExtender
        Inherits Control

        Public Property TargetControlID As String
        Public Property SelectedDate As Nullable(Of DateTime)
        Public Property Format As String = "d"

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            Dim target As TextBox = TryCast(NamingContainer.FindControl(TargetControlID), TextBox)
            If target IsNot Nothing AndAlso target.Text = "" AndAlso SelectedDate.HasValue Then
                target.Text = SelectedDate.Value.ToString(Format)
            End If
        End Sub
    End Class

    ''' <summary>Lets the user pick 1 to MaxRating; the pick is posted back into CurrentRating.</summary>
    Public Class Rating
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Property CurrentRating As Integer
            Get
                Return If(ViewState("CurrentRating"), 0)
            End Get
            Set(ByVal value As Integer)
                ViewState("CurrentRating") = value
            End Set
        End Property

        Public Property MaxRating As Integer = 5

        Public Function LoadPostData(ByVal postDataKey As String, ByVal postCollection As Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            CurrentRating = Integer.Parse(postCollection(postDataKey))
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            For i As Integer = 1 To MaxRating
                writer.Write("<label><input type=""radio"" name=""{0}"" value=""{1}""{2} />{1}</label>", UniqueID, i, If(i = CurrentRating, " checked=""checked""", ""))
            Next
        End Sub
    End Class

End Namespace
