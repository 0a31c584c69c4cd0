' Shows a recipe's comments and lets the signed-in user comment on, rate and tag that recipe, all
' keyed by the ID request parameter. On first load it binds the comment view to the grid and
' records a view row for the current user. A comment submission inserts the comment and then
' rebinds the grid on the same open connection. Tagging links the checked existing tags, then
' creates each typed tag and links it by reading back the highest tag ID.
Imports System.Data.OleDb
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Web.UI.WebControls

Public Class RecipeDetails
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the first request binds the grid and logs the view, so a postback from a button
        ' neither rebinds here nor records another view.
        If Not IsPostBack Then
            If Request.Params("ID") = "" Then
                Response.Redirect("RecipeList.aspx")
            End If
        Dim cmd As OleDbCommand
        Dim myConnection As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        Dim mySQLCmd As String = "SELECT * FROM RecipeCommentsView WHERE [Recipe_fkID]=@f1"
        cmd = New OleDbCommand(mySQLCmd, myConnection)
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("@f1", Request.Params("ID"))
        myConnection.Open()
        Dim reader As OleDbDataReader
        ' The reader is closed before the insert below because that insert reuses the same
        ' connection.
        reader = cmd.ExecuteReader()
        GridView2.DataSource = reader
        GridView2.DataBind()
        reader.Close()
       

            ' Each first load adds one row, so repeat visits by the same viewer produce several
            ' rows.
            Dim visitedSQLCmd As String = "INSERT INTO RecipesViewed(Viewer, Recipe_fkID) VALUES (@f1,@f2)"
            Dim cmdVisited As New OleDbCommand(visitedSQLCmd, myConnection)
            cmdVisited.CommandType = CommandType.Text
            cmdVisited.Parameters.AddWithValue("@f1", User.Identity.Name)
            cmdVisited.Parameters.AddWithValue("@f2", Request.Params("ID"))
            cmdVisited.ExecuteNonQuery()
            myConnection.Close()

        End If
    End Sub

    ''' <summary>
    ''' Inserts the comment, then rereads the comments for this ID so the grid shows the new one
    ''' without a redirect, and clears the fields afterwards. The parameters are positional, so
    ''' their order must follow the column list.
    ''' </summary>
    Protected Sub btn_submit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_submit.Click
        Dim cmd As OleDbCommand
        Dim myConnection As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        Dim mySQLCmd As String = "Insert into RecipeComments([UserName],[Comment_title],[Comment],[Rating],[Recipe_fkID]) Values (@f1,@f2,@f3,@f4,@f5)"
        cmd = New OleDbCommand(mySQLCmd, myConnection)
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("@f1", User.Identity.Name)
        cmd.Parameters.AddWithValue("@f2", tb_CommentTitle.Text)
        cmd.Parameters.AddWithValue("@f3", tb_Comment.Text)
        ' SelectedValue is passed as the chosen item's string; with nothing selected it is an
        ' empty string.
        cmd.Parameters.AddWithValue("@f4", rbl_Rating.SelectedValue)
        cmd.Parameters.AddWithValue("@f5", Request.Params("ID"))
        myConnection.Open()
        cmd.ExecuteNonQuery()

        Dim selectCmdText As String = "SELECT * FROM RecipeCommentsView WHERE [Recipe_fkID]=@f1"
        Dim selectCmd As New OleDbCommand(selectCmdText, myConnection)
        selectCmd.CommandType = CommandType.Text
        selectCmd.Parameters.AddWithValue("@f1", Request.Params("ID"))
        Dim reader As OleDbDataReader
        reader = selectCmd.ExecuteReader()
        GridView2.DataSource = reader
        GridView2.DataBind()
        reader.Close()
        myConnection.Close()

        ' Resetter tilbake til default
        tb_Comment.Text = ""
        tb_CommentTitle.Text = ""
        rbl_Rating.SelectedValue = ""
    End Sub

    ' Brukes i forbindelse med avstemming
    Protected Function getRating(ByVal rating As Integer)
        ' Builds one asterisk per rating point, so 3 gives "***", and 0 or a negative rating gives
        ' an empty string. No return type is declared, so the result is typed Object.
        Dim starRating As String = ""
        For x = 1 To rating
            starRating += "*"
        Next

        Return starRating
    End Function

    ''' <summary>
    ''' One connection is opened for all the inserts and the ID lookup, and it is closed only at the
    ''' end.
    ''' </summary>
    Protected Sub btn_Tag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Tag.Click
        Dim cmd As OleDbCommand
        Dim myConnection As New OleDbConnection(System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)
        Dim mySQLCmd As String = "INSERT INTO RecipeTagJunction(Recipe_fkID,Tag_fkID) VALUES (@f1,@f2) "
        myConnection.Open()
        Dim item As ListItem
        ' Each checked tag becomes a junction row and is then unchecked, so the list is clear
        ' after the click.
        For Each item In cbl_Tags.Items
            If item.Selected Then
                cmd = New OleDbCommand(mySQLCmd, myConnection)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@f1", Request.Params("ID"))
                cmd.Parameters.AddWithValue("@f2", item.Value)
                cmd.ExecuteNonQuery()
                item.Selected = False
            End If
        Next

        If (tb_tags.Text = "") Then
        Else

            'Brukeren velger å skrive en ny tag (eller flere tagger atskilt med komma)
            Dim mySplittedString As String()
            ' Split keeps spaces and empty pieces, so "soup, fish" inserts "soup" and " fish", and
            ' a trailing comma adds an empty tag.
            mySplittedString = tb_tags.Text.Split(","c)

            For Each tag As String In mySplittedString
                'Legge til ny tag i TagsRecipe
                Dim SQLComTags As String = "INSERT into TagsRecipes(Tag) VALUES(@f1)"
                Dim cmdTags As OleDbCommand
                cmdTags = New OleDbCommand(SQLComTags, myConnection)
                cmdTags.CommandType = CommandType.Text
                cmdTags.Parameters.AddWithValue("@f1", tag)
                cmdTags.ExecuteNonQuery()

                'Henter nyeste tagID, som vi VET er denne ene vi vil ha som ble sendt inn nå 
                Dim sqlcmd As New OleDbCommand("SELECT TOP 1 ID from TagsRecipes ORDER BY ID DESC", myConnection)
                Dim reader As OleDbDataReader = sqlcmd.ExecuteReader()
                reader.Read()
                Dim highestTagID As Object = reader.GetValue(0)
                reader.Close()

                'Setter inn ny relasjonen mellom tag og oppskriften brukeren viser for øyeblikket
                Dim cmdJunc As OleDbCommand
                ' The same junction INSERT text as the checkbox loop is reused, here with the
                ' newly read tag ID.
                cmdJunc = New OleDbCommand(mySQLCmd, myConnection)
                cmdJunc.CommandType = CommandType.Text
                cmdJunc.Parameters.AddWithValue("@f1", Request.Params("ID"))
                cmdJunc.Parameters.AddWithValue("@f2", highestTagID)
                cmdJunc.ExecuteNonQuery()

                tb_tags.Text = "" ' Resetter textbox
            Next

        End If
        myConnection.Close()


    End Sub
End Class
