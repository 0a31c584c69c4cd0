' Shows one restaurant's detail page, keyed by the ID taken from Request.Params. The first load
' binds that restaurant's comments into a grid and records a RestaurantsViewed row for the current
' user. Submitting a comment saves optional photo and menu files under a GUID name, inserts the
' comment, rebinds the grid on the same connection and clears the inputs. Button1 links the
' restaurant to each checked tag and to each comma-separated tag typed in, creating those tags
' first. Every handler reads the ID from the request, so postbacks rely on it still being present
' there.
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Configuration
Imports System.Data
Imports System.Web.UI.WebControls

Public Class RestaurantsDetail
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' In VB a missing parameter (Nothing) also compares equal to "", so both an absent and
            ' an empty ID redirect, and Redirect ends the request before any query runs.
            If Request.Params("ID") = "" Then
                Response.Redirect("Restaurants.aspx")
            End If

            Dim conn_GetComments As OleDbConnection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)

            'Connection to get existing comments

            Dim GetComments_q As String
            GetComments_q = "SELECT * FROM RestaurantComments WHERE Restaurant_fkID=@f1"
            Dim GetCommentsCMD As New OleDbCommand(GetComments_q, conn_GetComments)
            GetCommentsCMD.CommandType = CommandType.Text
            GetCommentsCMD.Parameters.AddWithValue("@f1", Request.Params("ID"))

            conn_GetComments.Open()

            ' The reader is bound straight to the grid and closed before the same connection runs
            ' the insert below.
            Dim dr As OleDbDataReader = GetCommentsCMD.ExecuteReader

            GridView2.DataSource = dr
            GridView2.DataBind()
            dr.Close()

            'Add to restaurantsviewed

            Dim insert_q As String

            ' A row is added on every first-time load, so each repeat visit by the same user adds
            ' another row.
            insert_q = "INSERT INTO RestaurantsViewed(Viewer, Restaurant_fkID) VALUES (@f1,@f2)"
            Dim RestViewed As New OleDbCommand(insert_q, conn_GetComments)
            RestViewed.CommandType = CommandType.Text
            RestViewed.Parameters.AddWithValue("@f1", User.Identity.Name)
            RestViewed.Parameters.AddWithValue("@f2", Request.Params("ID"))
            RestViewed.ExecuteNonQuery()
            conn_GetComments.Close()

        End If
    End Sub

    Protected Sub btn_SubmitComment_Click(sender As Object, e As EventArgs) Handles btn_SubmitComment.Click
        ' As on the add page, one GUID names both files and only the uploaded ones get a stored
        ' path.
        Dim fileGuid As Guid = Guid.NewGuid()
        Dim URLtoPhoto As String = fileGuid.ToString() + ".jpg"
        Dim URLtoMenu As String = fileGuid.ToString() + ".pdf"

        If f_Picture.HasFile Then
            f_Picture.SaveAs(Request.MapPath("~/Pictures") + "/" + URLtoPhoto)
        End If
        If f_Menu.HasFile Then
            f_Menu.SaveAs(Request.MapPath("~/Menus") + "/" + URLtoMenu)
        End If

        Dim conn_Comments = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        Dim insert_q As String

        ' The columns are bracketed because Gluten-free_rating contains a hyphen. Values bind by
        ' position, so the @f order must match the column list.
        insert_q = "INSERT INTO RestaurantComments([Comment_title],[Comment],[Gluten-free_rating],[Food_quality],[Price],[Overall_rating],[Photo],[Menu],[Restaurant_fkID],[UserName]) VALUES (@f1,@f2,@f3,@f4,@f5,@f6,@f7,@f8,@f9,@f10)"
        Dim insertRestComment As New OleDbCommand(insert_q, conn_Comments)
        insertRestComment.CommandType = CommandType.Text
        insertRestComment.Parameters.AddWithValue("@f1", tb_CommentTitle.Text)
        insertRestComment.Parameters.AddWithValue("@f2", tb_Comment.Text)
        ' Text on a list control returns its selected value, so this reads the same kind of value
        ' as the SelectedValue calls below.
        insertRestComment.Parameters.AddWithValue("@f3", rbl_GFRating.Text)
        insertRestComment.Parameters.AddWithValue("@f4", rbl_FoodQuality.SelectedValue)
        insertRestComment.Parameters.AddWithValue("@f5", rbl_PriceBracket.SelectedValue)
        insertRestComment.Parameters.AddWithValue("@f6", rbl_Rating.SelectedValue)
        insertRestComment.Parameters.AddWithValue("@f7", If(f_Picture.HasFile, "~/Pictures/" + URLtoPhoto, DBNull.Value))
        insertRestComment.Parameters.AddWithValue("@f8", If(f_Menu.HasFile, "~/Menus/" + URLtoMenu, DBNull.Value))
        insertRestComment.Parameters.AddWithValue("@f9", Request.Params("ID"))
        insertRestComment.Parameters.AddWithValue("@f10", User.Identity.Name)

        conn_Comments.Open()
        Try
            insertRestComment.ExecuteNonQuery()

            'Connection to get existing comments

            Dim GetComments_q As String
            ' Rebinding here shows the new comment at once, because Page_Load binds the grid only
            ' on the first request.
            GetComments_q = "SELECT * FROM RestaurantComments WHERE Restaurant_fkID=@f1"
            Dim GetCommentsCMD As New OleDbCommand(GetComments_q, conn_Comments)
            GetCommentsCMD.CommandType = CommandType.Text
            GetCommentsCMD.Parameters.AddWithValue("@f1", Request.Params("ID"))

            Dim dr As OleDbDataReader = GetCommentsCMD.ExecuteReader

            GridView2.DataSource = dr
            GridView2.DataBind()
            dr.Close()
        Finally
            conn_Comments.Close()
        End Try

        ' These resets run only if the insert and rebind succeeded, since an exception leaves the
        ' handler through the Finally.
        tb_Comment.Text = ""
        tb_CommentTitle.Text = ""
        rbl_FoodQuality.SelectedValue = ""
        rbl_GFRating.SelectedValue = ""
        rbl_PriceBracket.SelectedValue = ""
        rbl_Rating.SelectedValue = ""


    End Sub


    Protected Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim conn_tags As OleDbConnection = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        Dim insert_q_junc As String
        insert_q_junc = "INSERT INTO RestaurantTagJunction(Restaurant_fkID,Tag_fkID) VALUES (@f1,@f2) "
        conn_tags.Open()
        Dim command_junc As OleDbCommand
        ' Each checked item adds one junction row and is then unchecked, so a second click does
        ' not add it again.
        For Each tag As ListItem In cbl_restauranttags.Items
            If tag.Selected = True Then
                command_junc = New OleDbCommand(insert_q_junc, conn_tags)
                command_junc.CommandType = CommandType.Text
                command_junc.Parameters.AddWithValue("@f1", Request.Params("ID"))
                command_junc.Parameters.AddWithValue("@f2", tag.Value)
                command_junc.ExecuteNonQuery()
                tag.Selected = False
            End If
        Next

        ' With no typed tags the connection is closed here, because Exit Sub skips the Close at
        ' the end.
        If tb_tags.Text = "" Then
            conn_tags.Close()
            Exit Sub
        End If
        ' Splitting on commas keeps spaces and empty pieces, so "a, b" creates the tags "a" and "
        ' b", and "a,,b" also creates an empty tag.
        Dim enteredtags As String() = tb_tags.Text.Split(","c)
        For Each enteredtag As String In enteredtags
            'Create the new tag
            Dim insert_q_tag As String
            Dim command As OleDbCommand
            insert_q_tag = "INSERT into Tags(Tag) VALUES(@f1)"
            command = New OleDbCommand(insert_q_tag, conn_tags)
            command.CommandType = CommandType.Text
            command.Parameters.AddWithValue("@f1", enteredtag)
            command.ExecuteNonQuery()

            'Get the latest tag
            Dim getCmd As New OleDbCommand("SELECT TOP 1 ID from Tags ORDER BY ID DESC", conn_tags)
            Dim dr_o As OleDbDataReader
            dr_o = getCmd.ExecuteReader()
            dr_o.Read()
            ' GetValue returns an Object, which is passed unchanged as the junction's tag
            ' parameter.
            Dim newestTagID = dr_o.GetValue(0)
            dr_o.Close()

            'Create the new junction
            Dim command_junc_enterd As OleDbCommand
            command_junc_enterd = New OleDbCommand(insert_q_junc, conn_tags)
            command_junc_enterd.CommandType = CommandType.Text
            command_junc_enterd.Parameters.AddWithValue("@f1", Request.Params("ID"))
            command_junc_enterd.Parameters.AddWithValue("@f2", newestTagID)
            command_junc_enterd.ExecuteNonQuery()
            ' The pieces were split before the loop, so clearing the box on the first pass does
            ' not cut the loop short.
            tb_tags.Text = ""

        Next
        conn_tags.Close()

    End Sub
End Class
