Namespace GalmelioPAA
''' <summary>
''' Code-behind of the dark gauge page: the empty and filled tables, red line and style it writes.
''' </summary>
Public Class GaugeGraphBlack
    Inherits System.Web.UI.Page

    Public TheEmptyData As String
    Public MixRedLine As String
    Public TheData As String
    Public style As String

    ''' <summary>
    ''' Takes each value from the query string parameter of the same name. The page writes them as
    ''' they are, so each must already be script (CSS for style) where it lands.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        TheEmptyData = Request.QueryString("TheEmptyData")
        MixRedLine = Request.QueryString("MixRedLine")
        TheData = Request.QueryString("TheData")
        style = Request.QueryString("style")
    End Sub
End Class
End Namespace
