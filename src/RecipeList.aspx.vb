' Picks the grid data source's query on each load: all recipes when the Tag parameter is absent or
' empty, otherwise distinct rows from the tag view, using a positional placeholder.
Imports System.Data.OleDb


Imports System.Web.UI.WebControls


Public Class RecipeList
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Request.Params("Tag") = Nothing Or Request.Params("Tag") = "" Then
            With RecipeListDS
                .SelectCommand = "SELECT * FROM Recipes"
            End With
        Else
            
                With RecipeListDS
                    .SelectCommand = "SELECT DISTINCT * FROM RecipeTagView WHERE ([Tag] = ?)"
                End With
            End If
        
    End Sub
End Class
