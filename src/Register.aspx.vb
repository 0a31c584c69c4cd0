' After a new account is created, the user is signed in and a Profile row holding only the user
' name is inserted. The user is then redirected to EditProfile.aspx. On each load, ReturnUrl from
' the query becomes the wizard's continue destination.
Imports System.Web.Security

Public Partial Class Register
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RegisterUser.ContinueDestinationPageUrl = Request.QueryString("ReturnUrl")
    End Sub

    Protected Sub RegisterUser_CreatedUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegisterUser.CreatedUser
        ' False issues a non-persistent cookie, so the sign-in ends when the browser session ends.
        FormsAuthentication.SetAuthCookie(RegisterUser.UserName, False)
        Dim continueUrl As String = RegisterUser.ContinueDestinationPageUrl
        If String.IsNullOrEmpty(continueUrl) Then
            continueUrl = "~/"
        End If

        'create an empty profile for the new user
        Dim strConnectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString
        Dim connCC As New OleDb.OleDbConnection(strConnectionString)
        Dim strSQL As String = "INSERT into Profile([UserName]) Values (@f1)"
        Dim cmd As New OleDb.OleDbCommand(strSQL, connCC)
        connCC.Open()
        cmd.CommandType = System.Data.CommandType.Text
        cmd.Parameters.AddWithValue("@f1", RegisterUser.UserName)
        ' The Finally block closes the connection even if the insert throws, and the exception
        ' still propagates, so the redirect below is skipped.
        Try
            cmd.ExecuteNonQuery()
        Finally
            connCC.Close()
        End Try

        Response.Redirect("EditProfile.aspx")
    End Sub
End Class
