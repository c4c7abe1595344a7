Namespace GalmelioPAA
''' <summary>
''' Code-behind of the dark donut chart page: the columns, rows, title and style it writes.
''' </summary>
Public Class DonutGraphBlack
    Inherits System.Web.UI.Page

    Public Column1 As String
    Public Column2 As String
    Public TheData As String
    Public Titutlo As String
    Public style As String

    ''' <summary>
    ''' Takes each value from the query string parameter of the same name. The page writes them as
    ''' they are, so each must already be script (CSS for style) where it lands.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Column1 = Request.QueryString("Column1")
        Column2 = Request.QueryString("Column2")
        TheData = Request.QueryString("TheData")
        Titutlo = Request.QueryString("Titutlo")
        style = Request.QueryString("style")
    End Sub
End Class
End Namespace
