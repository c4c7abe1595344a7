Namespace GalmelioPAA
''' <summary>
''' Code-behind of the dark multiple bar chart page: the table with its header row, title and style it writes.
''' </summary>
Public Class MultipleBarGraphBlack
    Inherits System.Web.UI.Page

    Public TheData As String
    Public Titutlo As String
    Public style As String

    ''' <summary>
    ''' Takes each value from the query string parameter of the same name. The page writes them as
    ''' they are, so each must already be script (CSS for style) where it lands.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        TheData = Request.QueryString("TheData")
        Titutlo = Request.QueryString("Titutlo")
        style = Request.QueryString("style")
    End Sub
End Class
End Namespace
