' Handles the form for adding a restaurant. On first load it sets the review-date control to
' today. On submit it saves any uploaded photo and menu under a new GUID name, inserts one
' Restaurants row owned by the signed-in user, and redirects to a confirmation page. The rating
' delete runs on its own connection, which is closed before the insert opens a second one.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports System.Configuration
Imports System.Data
Imports System.Web.UI

Public Class AddRestaurant
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' This runs only on the first request, so a date the user picks is not overwritten on
            ' postbacks.
            e_RestaurantLastReviewDate.SelectedDate = DateTime.Now().Date
        End If

    End Sub

    Protected Sub btn_AddRestaurant_Click(sender As Object, e As EventArgs) Handles btn_AddRestaurant.Click

        Dim connr As New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        connr.Open()


        ' The add form carries no ID, so adding a restaurant deletes no rating.
        If Request.Params("ID") <> "" Then
            Dim delete_q As String
            delete_q = "DELETE from RestaurantRating WHERE Restaurant_fkID=@f1 AND Username=@f2"
            Dim deleteCMD As New OleDbCommand(delete_q, connr)
            deleteCMD.Parameters.AddWithValue("@f1", Request.Params("ID"))
            deleteCMD.Parameters.AddWithValue("@f2", User.Identity.Name)
            deleteCMD.ExecuteNonQuery()
        End If
        connr.Close()

        ' One GUID names both files, so a photo and menu from the same submission share a base
        ' name, for example <guid>.jpg and <guid>.pdf, kept apart by their folders.
        Dim fileGuid As Guid = Guid.NewGuid()
        Dim URLtoPhoto As String = fileGuid.ToString() + ".jpg"
        Dim URLtoMenu As String = fileGuid.ToString() + ".pdf"

        If f_Picture.HasFile Then
            ' MapPath turns the app-relative folder into a physical path, and the file is written
            ' before the insert runs.
            f_Picture.SaveAs(Request.MapPath("~/Pictures") + "/" + URLtoPhoto)
        End If
        If f_Menu.HasFile Then
            f_Menu.SaveAs(Request.MapPath("~/Menus") + "/" + URLtoMenu)
        End If

        Dim conn_Restaurants = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        Dim insert_q As String

        ' OleDb binds parameters by position, not by name, so the AddWithValue calls below must
        ' stay in the same order as the column list.
        insert_q = "Insert into Restaurants(RestaurantName,PostCode,Description,Photo,Menu, Rating, LastReviewDate, PriceBracket, URL,UserName) Values (@f1,@f2,@f3,@f4,@f5,@f6, @f7,@f8,@f9,@f10)"

        Dim insertRest As New OleDbCommand(insert_q, conn_Restaurants)
        insertRest.CommandType = CommandType.Text
        insertRest.Parameters.AddWithValue("@f1", tb_RestaurantName.Text)
        insertRest.Parameters.AddWithValue("@f2", tb_PostCode.Text)
        insertRest.Parameters.AddWithValue("@f3", tb_Description.Text)
        ' The app-relative paths are stored only for the files that were uploaded; the others stay
        ' empty.
        insertRest.Parameters.AddWithValue("@f4", If(f_Picture.HasFile, "~/Pictures/" + URLtoPhoto, DBNull.Value))
        insertRest.Parameters.AddWithValue("@f5", If(f_Menu.HasFile, "~/Menus/" + URLtoMenu, DBNull.Value))
        insertRest.Parameters.AddWithValue("@f6", r_Rating.CurrentRating)
        insertRest.Parameters.AddWithValue("@f7", tb_RestaurantLastReviewDate.Text)
        insertRest.Parameters.AddWithValue("@f8", rbl_PriceBracket.SelectedValue)
        insertRest.Parameters.AddWithValue("@f9", tb_URL.Text)
        insertRest.Parameters.AddWithValue("@f10", User.Identity.Name)

        conn_Restaurants.Open()
        ' Finally closes the connection even if the insert throws; the exception then propagates
        ' and the redirect is skipped.
        Try
            insertRest.ExecuteNonQuery()
        Finally
            conn_Restaurants.Close()
        End Try

        ' Response.Redirect ends the current request, so nothing after this line runs.
        Response.Redirect("~/confirmation.aspx")

    End Sub

End Class
