' Runs a form for adding a shop. On first load it sets today's date in the review-date picker. The
' add button saves any uploaded photo under a random file name and inserts a Shops row tagged with
' the signed-in user's name. It then redirects to a confirmation page.
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Data
Public Class AddShop
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            e_ShopLastReviewDate.SelectedDate = DateTime.Now.Date

        End If


    End Sub

    Protected Sub btn_AddShop_Click(sender As Object, e As EventArgs) Handles btn_AddShop.Click

        ' The random GUID gives each upload its own file name, so one photo doesn't overwrite
        ' another; a GUID is created even when nothing is uploaded.
        Dim photoGuid As Guid = Guid.NewGuid()

        Dim Picture As String = photoGuid.ToString & ".jpg"

        If f_Photo.HasFile Then
            f_Photo.SaveAs(Request.MapPath("~/Pictures") & "/" & Picture)
        End If

        Dim connection As OleDbConnection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        Dim sql As String = "Insert into Shops(ShopName,PostCode,Description,Photo,Rating,LastReviewDate,URL,UserName) Values (@f1,@f2,@f3,@f4,@f5,@f6,@f7,@f8)"
        Dim insert_cmd As OleDbCommand = New OleDbCommand(sql, connection)
        insert_cmd.CommandType = CommandType.Text

        ' OleDb binds parameters by position rather than by name, so these calls must keep the
        ' same order as @f1 to @f8 in the SQL.
        insert_cmd.Parameters.AddWithValue("@f1", tb_ShopName.Text)
        insert_cmd.Parameters.AddWithValue("@f2", tb_PostCode.Text)
        insert_cmd.Parameters.AddWithValue("@f3", tb_Description.Text)
        ' With no upload the column gets DBNull rather than a path to a file that was never saved.
        insert_cmd.Parameters.AddWithValue("@f4", If(f_Photo.HasFile, "~/Pictures/" & Picture, DBNull.Value))
        insert_cmd.Parameters.AddWithValue("@f5", rbl_Rating.SelectedValue)
        insert_cmd.Parameters.AddWithValue("@f6", tb_ShopLastReviewDate.Text)
        insert_cmd.Parameters.AddWithValue("@f7", tb_URL.Text)
        insert_cmd.Parameters.AddWithValue("@f8", User.Identity.Name)


        connection.Open()
        ' Finally closes the connection even if the insert throws; in that case the redirect is
        ' skipped.
        Try
            insert_cmd.ExecuteNonQuery()
        Finally
            connection.Close()
        End Try
        Response.Redirect("~/confirmation.aspx")

    End Sub


End Class
