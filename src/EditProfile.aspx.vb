' Lets the signed-in user view and edit their row in the Profile table, using the
' ConnectionStringRestaurants connection string. On the first request the load handler fills the
' text boxes from that row. On postbacks it leaves them alone, so the values the user typed reach
' the update handler. The update handler optionally stores an uploaded picture, writes the fields
' back to the user's row and redirects to the profile page. Both handlers find the row by
' User.Identity.Name.
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web

Public Class EditProfile
    Inherits System.Web.UI.Page


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs only on the first request, because reloading on a postback would overwrite the
        ' user's edits before btn_Update_Click reads them.
        If IsPostBack = False Then 'öffnet Verbindung zu Access Datei, liest aktuell eingegebene Daten des angemeldeten Users aus und übermittelt diese

            Dim cn As OleDbConnection
            cn = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)

            Dim cmd As OleDbCommand
            Dim sqlget As String

            sqlget = "SELECT * FROM Profile WHERE [UserName]=@f1"

            cmd = New OleDbCommand(sqlget, cn)
            cmd.CommandType = Data.CommandType.Text
            ' OleDb binds parameters by position, so this single value fills the only placeholder.
            cmd.Parameters.AddWithValue("@f1", User.Identity.Name)

            cn.Open()

            Dim myreader As OleDbDataReader = cmd.ExecuteReader()

            ' With no matching row the boxes keep their markup defaults; if several rows match,
            ' only the first is shown.
            If myreader.HasRows Then
                myreader.Read()

                ' Null columns are skipped so a DBNull never reaches a Text property; those boxes
                ' keep their current content.
                If IsDBNull(myreader("FirstName")) = False Then tb_FirstName.Text = myreader("FirstName")
                If IsDBNull(myreader("LastName")) = False Then tb_LastName.Text = myreader("LastName")
                If IsDBNull(myreader("Details")) = False Then tb_Details.Text = myreader("Details")
                If IsDBNull(myreader("MyFavouriteRestaurant")) = False Then tb_FavRestaurant.Text = myreader("MyFavouriteRestaurant")
                If IsDBNull(myreader("Hometown")) = False Then tb_Hometown.Text = myreader("Hometown")
                If IsDBNull(myreader("MyFavouriteShop")) = False Then tb_FavShop.Text = myreader("MyFavouriteShop")
                If IsDBNull(myreader("GlutenfreeSince")) = False Then tb_Glutenfreesince.Text = myreader("GlutenfreeSince")

            End If
            myreader.Close()
            cn.Close()
        End If
    End Sub

    Protected Sub btn_Update_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Update.Click
        'definiert Variablen und öffnet Verbindung zur Access Datenbank

        Dim cn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim sqlupdate As String

        ' Stays empty unless a file is uploaded, and is only used for @f4 in that case.
        Dim fname As String = ""

        'Bildinhalte werden umbenannt und im Ordner "Pictures" gespeichert

        If (f_Picture.HasFile) Then

            ' A new GUID name keeps uploads from overwriting each other, and the path is stored as
            ' ~/Pictures/<guid>.jpg.
            fname = Guid.NewGuid.ToString + ".jpg"
            f_Picture.SaveAs(Request.MapPath("~/Pictures") + "/" + fname)

        End If

        cn = New OleDbConnection(ConfigurationManager.ConnectionStrings("ConnectionStringRestaurants").ConnectionString)

        'überschreibt Daten in Tabelle je nachdem welches UserName gerade angemeldet ist
        If (f_Picture.HasFile) Then 'überprüft of etwas in das Bildupload Feld eingetragen wurde
            ' Without an upload, the Picture column is left out so the stored picture stays
            ' unchanged.
            sqlupdate = "UPDATE Profile SET [FirstName]=@f1,[LastName]=@f2,[Details]=@f3,[Picture]=@f4,[MyFavouriteRestaurant]=@f5,[Hometown]=@f6,[MyFavouriteShop]=@f7,[GlutenfreeSince]=@f8 WHERE [UserName]=@f9"
        Else
            sqlupdate = "UPDATE Profile SET [FirstName]=@f1,[LastName]=@f2,[Details]=@f3,[MyFavouriteRestaurant]=@f5,[Hometown]=@f6,[MyFavouriteShop]=@f7,[GlutenfreeSince]=@f8 WHERE [UserName]=@f9"
        End If
        cmd = New OleDbCommand(sqlupdate, cn)
        cmd.CommandType = Data.CommandType.Text
        cmd.Parameters.AddWithValue("@f1", tb_FirstName.Text)
        cmd.Parameters.AddWithValue("@f2", tb_LastName.Text)
        cmd.Parameters.AddWithValue("@f3", tb_Details.Text)
        ' OleDb ignores these names and matches values by order. So @f4 must be added exactly when
        ' the SQL contains [Picture], or every later value would shift one column.
        If (f_Picture.HasFile) Then
            cmd.Parameters.AddWithValue("@f4", "~/Pictures/" & fname)
        End If
        cmd.Parameters.AddWithValue("@f5", tb_FavRestaurant.Text)
        cmd.Parameters.AddWithValue("@f6", tb_Hometown.Text)
        cmd.Parameters.AddWithValue("@f7", tb_FavShop.Text)
        cmd.Parameters.AddWithValue("@f8", tb_Glutenfreesince.Text)
        cmd.Parameters.AddWithValue("@f9", User.Identity.Name)

        cn.Open()
        ' Finally releases the command and connection even if the update throws, and in that case
        ' the redirect is never reached.
        Try
            cmd.ExecuteNonQuery()
        Finally
            cmd.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
        'weiterleitung auf Profile seite
        Response.Redirect("Profile.aspx?UserName=" + User.Identity.Name)

    End Sub
End Class
