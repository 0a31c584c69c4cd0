Imports System.Data.OleDb
Imports System.Configuration
Public Class ShopDetails
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' On the first load only, this shows the shop's comments and logs one view row. Postbacks skip
    ''' both, so the button handlers must rebind the grid themselves.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' A missing ID comes back as Nothing, which VB treats as equal to "", so a missing or
            ' empty ID both send the visitor back to the list. Redirect ends the response, so
            ' nothing below runs.
            If Request.Params("ID") = "" Then
                Response.Redirect("ShopList.aspx")
            End If

            Dim conn As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
            Dim selectComments = New OleDbCommand("SELECT * FROM ShopCommentsView WHERE [Shop_fkID]=@f1", conn)
            selectComments.CommandType = CommandType.Text
            ' OleDb binds parameters by position, not by name, so the order of the AddWithValue
            ' calls must match the order of the placeholders.
            selectComments.Parameters.AddWithValue("@f1", Request.Params("ID"))

            conn.Open()
            Dim reader As OleDbDataReader = selectComments.ExecuteReader
            GridView2.DataSource = reader
            GridView2.DataBind()
            ' The reader must be closed before the insert below reuses the same connection,
            ' because a connection with an open reader cannot run another command.
            reader.Close()

            ' Records the current user name with the shop ID on every non-postback visit,
            ' including page refreshes.
            Dim insertCmd As New OleDb.OleDbCommand("INSERT INTO ShopsViewed(Viewer, Shop_fkID) VALUES (@f1,@f2)", conn)
            insertCmd.CommandType = CommandType.Text
            insertCmd.Parameters.AddWithValue("@f1", User.Identity.Name)
            insertCmd.Parameters.AddWithValue("@f2", Request.Params("ID"))
            insertCmd.ExecuteNonQuery()
            conn.Close()
        End If

    End Sub

    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        '/* Picture Handling */
        Dim myImageName As String = Guid.NewGuid.ToString & ".jpg"

        If f_Picture.HasFile Then
            f_Picture.SaveAs(Request.MapPath("~/Pictures") & "/" & myImageName)
        End If

        Dim conn As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)

        Dim insertCmd As New OleDb.OleDbCommand("Insert into ShopComments([UserName],[Comment_title],[Comment],[Glutenfree_rating],[Photo],[Price],[Availability],[Range],[Shop_fkID]) Values (@f1,@f2,@f3,@f4,@f5,@f6,@f7,@f8,@f9)", conn)
        insertCmd.CommandType = CommandType.Text
        insertCmd.Parameters.AddWithValue("@f1", User.Identity.Name)
        insertCmd.Parameters.AddWithValue("@f2", tb_CommentTitle.Text)
        insertCmd.Parameters.AddWithValue("@f3", tb_Comment.Text)
        insertCmd.Parameters.AddWithValue("@f4", rbl_GFRating.SelectedValue)
        ' Stores the app-relative path when a file was saved and a database null otherwise, so
        ' comments without a picture have no Photo value.
        insertCmd.Parameters.AddWithValue("@f5", If(f_Picture.HasFile, "~/Pictures/" & myImageName, DBNull.Value))
        insertCmd.Parameters.AddWithValue("@f6", rbl_PriceBracket.SelectedValue)
        insertCmd.Parameters.AddWithValue("@f7", rbl_Availibility.SelectedValue)
        insertCmd.Parameters.AddWithValue("@f8", rbl_Range.SelectedValue)
        insertCmd.Parameters.AddWithValue("@f9", Request.Params("ID"))

        conn.Open()
        insertCmd.ExecuteNonQuery()

        'Refresh Gridview
        Dim selectComments = New OleDbCommand("SELECT * FROM ShopCommentsView WHERE Shop_fkID=@f1", conn)
        selectComments.CommandType = CommandType.Text
        selectComments.Parameters.AddWithValue("@f1", Request.Params("ID"))

        Dim reader As OleDbDataReader = selectComments.ExecuteReader
        GridView2.DataSource = reader
        GridView2.DataBind()
        reader.Close()
        conn.Close()

        'Reset
        tb_Comment.Text = ""
        tb_CommentTitle.Text = ""
        rbl_GFRating.SelectedValue = ""
        rbl_PriceBracket.SelectedValue = ""
        rbl_Availibility.SelectedValue = ""
        rbl_Range.SelectedValue = ""

    End Sub

    ''' <summary>
    ''' Links the shop to each ticked existing tag. Then it creates a Tags row for each
    ''' comma-separated entry in the text box and links that row too.
    ''' </summary>
    Protected Sub btn_TagShop_Click(sender As Object, e As EventArgs) Handles btn_TagShop.Click

        Dim conn As New OleDb.OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        Dim insertJunctionSql As String = "INSERT INTO ShopTagJunction([Shop_fkID],[Tag_fkID]) VALUES (@f1,@f2) "

        conn.Open()

        'Insertion of existing tags
        For Each item As ListItem In cbl_ShopTag.Items
            Dim addShopTag As OleDbCommand

            If item.Selected = True Then
                addShopTag = New OleDbCommand(insertJunctionSql, conn)
                addShopTag.CommandType = CommandType.Text
                addShopTag.Parameters.AddWithValue("@f1", Request.Params("ID"))
                addShopTag.Parameters.AddWithValue("@f2", item.Value)
                addShopTag.ExecuteNonQuery()
                ' Unticks the box after linking, so a second click does not link the same tag
                ' again.
                item.Selected = False
            End If
        Next

        'Creation and insertion of new tags
        If tb_tags.Text = "" Then
        Else
            ' Splitting "gluten,vegan" gives two tags. The pieces are not trimmed, so " vegan"
            ' keeps its leading space, and "a,,b" produces an empty tag.
            Dim arr_newTags() As String = tb_tags.Text.Split(","c)

            'Make & insert tag
            For Each newTag As String In arr_newTags

                Dim insertTagSql As String = "INSERT into Tags([Tag]) VALUES(@f1)"
                Dim addTag As New OleDb.OleDbCommand(insertTagSql, conn)
                addTag.CommandType = CommandType.Text
                addTag.Parameters.AddWithValue("@f1", newTag)
                addTag.ExecuteNonQuery()

                'Retrieve the ID of the new tag
                Dim selectNewestTag = New OleDbCommand("SELECT TOP 1 ID from Tags ORDER BY ID DESC", conn)
                Dim reader As OleDbDataReader = selectNewestTag.ExecuteReader
                reader.Read()
                Dim NewestTagID As Object = reader.GetValue(0)
                reader.Close()

                'Insert the new tag into junction by ID
                Dim addShopTag As New OleDbCommand(insertJunctionSql, conn)
                addShopTag.CommandType = CommandType.Text
                addShopTag.Parameters.AddWithValue("@f1", Request.Params("ID"))
                addShopTag.Parameters.AddWithValue("@f2", NewestTagID)
                addShopTag.ExecuteNonQuery()

                ' Clearing the box inside the loop does not cut the loop short, because the text
                ' was already split into arr_newTags.
                tb_tags.Text = ""

            Next
        End If
        conn.Close()

    End Sub


End Class
