' Shows the rows of the ForumView query in GridView1 and lets the signed-in user post a new
' discussion comment. The first load binds the grid once. A submit first inserts a row into Forum,
' then rebinds the grid on the same open connection so the new row appears, and finally clears
' both text boxes.
Public Partial Class Forum
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Postbacks skip this, so the grid keeps its earlier rows until a handler rebinds it.
        If IsPostBack = False Then
            'the forum discussions from ForumView will appear on Page_Load
            Dim strConnectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString
            Dim conn As New OleDb.OleDbConnection(strConnectionString)
            Dim strSQL2 As String = "SELECT * FROM ForumView"
            Dim cmd2 As New OleDb.OleDbCommand(strSQL2, conn)
            cmd2.CommandType = Data.CommandType.Text
            Dim reader As OleDb.OleDbDataReader

            conn.Open()
            reader = cmd2.ExecuteReader()
            ' The grid reads straight from the open reader, so the reader and connection must stay
            ' open until DataBind returns.
            GridView1.DataSource = reader
            GridView1.DataBind()
            reader.Close()
            conn.Close()
        End If
    End Sub

    Protected Sub btn_Submit_Click(sender As Object, e As EventArgs) Handles btn_Submit.Click

        Dim strConnectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString
        Dim conn As New OleDb.OleDbConnection(strConnectionString)
        Dim strSQL As String = "Insert into Forum(Discussion_title,Comment,UserName) Values (@f1,@f2,@f3)"
        Dim cmd As New OleDb.OleDbCommand(strSQL, conn)
        cmd.CommandType = Data.CommandType.Text
        ' OleDb binds parameters by position, not by name, so these three calls must stay in the
        ' same order as the placeholders in the SQL.
        cmd.Parameters.AddWithValue("@f1", tb_DiscussionTitle.Text)
        cmd.Parameters.AddWithValue("@f2", tb_Comment.Text)
        cmd.Parameters.AddWithValue("@f3", User.Identity.Name)
        Dim reader As OleDb.OleDbDataReader

        conn.Open()
        cmd.ExecuteNonQuery()

        'the forum discussions from ForumView will appear after pressing btn_Submit
        Dim strSQL2 As String = "SELECT * FROM ForumView"
        Dim cmd2 As New OleDb.OleDbCommand(strSQL2, conn)
        cmd2.CommandType = Data.CommandType.Text
        ' Rebinding here is required because Page_Load does not rebind on this postback.
        reader = cmd2.ExecuteReader()
        GridView1.DataSource = reader
        GridView1.DataBind()
        reader.Close()
        conn.Close()

        tb_Comment.Text = ""
        tb_DiscussionTitle.Text = ""

    End Sub
End Class
