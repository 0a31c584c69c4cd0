' Handles the recipe submission form. On the button click it saves any uploaded photo under a
' fresh GUID file name, inserts the recipe row with the signed-in user's name, and then redirects
' to a confirmation page.
Imports System.Data
Imports System.Data.OleDb

Imports System.Web.UI.WebControls


Public Class AddRecipe
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cmd As OleDbCommand
        ' A new GUID per click keeps uploaded file names from colliding; the name is built even
        ' when no file is uploaded.
        Dim photoGuid As Guid = Guid.NewGuid()
        Dim bilde As String = (photoGuid.ToString + ".jpg")
        If f_Photo.HasFile Then
            f_Photo.SaveAs(Request.MapPath("~/Pictures") + "/" + bilde)
        End If
        Dim myConnection As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        Dim mySQLCmd As String = "Insert into Recipes(Title,FullRecipe,Photo,UserName) Values (@f1,@f2,@f3,@f4)"
        cmd = New OleDbCommand(mySQLCmd, myConnection)
        cmd.CommandType = CommandType.Text
        ' OleDb binds parameters by position, so the AddWithValue order must follow the VALUES
        ' list, not the @ names.
        cmd.Parameters.AddWithValue("@f1", tb_Title.Text)
        cmd.Parameters.AddWithValue("@f2", tb_Recipe.Text)

        ' The app-relative path is stored only when a file was uploaded.
        cmd.Parameters.AddWithValue("@f3", If(f_Photo.HasFile, "~/Pictures/" + bilde, DBNull.Value))
        cmd.Parameters.AddWithValue("@f4", User.Identity.Name)
        myConnection.Open()
        ' Finally closes the connection even if the insert throws, and in that case the redirect
        ' is skipped.
        Try
            cmd.ExecuteNonQuery()
        Finally
            myConnection.Close()
        End Try
        Response.Redirect("~/confirmation.aspx")
    End Sub
End Class
