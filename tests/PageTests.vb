''' <summary>
''' Opens each dark chart page on the running site with query values, as a browser does. The site's
''' base URL is the setting SITE_URL, http://127.0.0.1:8080 by default.
''' </summary>
Public Class PageTests
    ''' <summary>
    ''' Reads the base URL once per test run, falling back to the local address when SITE_URL is
    ''' unset, so every request in this class targets the same site.
    ''' </summary>
    Private Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Private Shared ReadOnly Client As New HttpClient()

    ''' <summary>
    ''' A JavaScript array literal that the pages write unchanged into addRows, so the assertions
    ''' can look for it character for character.
    ''' </summary>
    Private Const Rows As String = "[['Papeleria', 120], ['Equipo', 300]]"
    ''' <summary>
    ''' Sent as the style query value and also expected back verbatim inside the chart div's style
    ''' attribute.
    ''' </summary>
    Private Const Style As String = "width: 600px; height: 400px"

    ''' <summary>
    ''' Opens a page with the given name and value pairs in its query string.
    ''' </summary>
    Private Shared Function Open(ByVal page As String, ByVal ParamArray pairs As String()) As HttpResponseMessage
        Dim query As New List(Of String)
        ' Walks the arguments two at a time as name then value, so callers must pass an even
        ' count; an odd count makes pairs(i + 1) run past the end.
        For i = 0 To pairs.Length - 1 Step 2
            ' Only the value is percent-encoded, so quotes, spaces and brackets arrive decoded as
            ' the exact text the page writes; names go through raw and must stay URL-safe.
            query.Add(pairs(i) & "=" & Uri.EscapeDataString(pairs(i + 1)))
        Next
        ' Blocks on Result to get a synchronous response.
        Return Client.GetAsync(Site & "/WebComponent/Test/Black/" & page & "?" & String.Join("&", query)).Result
    End Function

    ''' <summary>
    ''' The page's HTML, which must answer 200 and be one whole document.
    ''' </summary>
    Private Shared Function Html(ByVal page As String, ByVal ParamArray pairs As String()) As String
        Dim response = Open(page, pairs)
        Dim text = response.Content.ReadAsStringAsync().Result
        ' The body is read before the status check, so a failing status still leaves the response
        ' fully consumed.
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Assert.StartsWith("<!DOCTYPE html>", text)
        ' Pins the end of the document: the styled chart div, then the body and html closing tags
        ' on separate CRLF lines.
        Assert.Contains("<div id=""chart_div"" style=""" & Style & """></div>" & vbCrLf & "</body>" & vbCrLf & "</html>", text)
        Return text
    End Function

    <Fact>
    Public Sub DonutWritesColumnsRowsTitleAndStyle()
        Dim text = Html("DonutGraphBlack.aspx", "Column1", "'string', 'Rubro'", "Column2", "'number', 'Monto'",
                        "TheData", Rows, "Titutlo", "Gasto por rubro", "style", Style)
        ' Checks that the two column declarations and the rows appear in this order, with the
        ' page's own line breaks and indentation.
        Assert.Contains("data.addColumn('string', 'Rubro');" & vbCrLf & "            data.addColumn('number', 'Monto');" & vbCrLf & "            data.addRows(" & Rows & ");", text)
        Assert.Contains("'title': 'Gasto por rubro',", text)
        Assert.Contains("new google.visualization.PieChart(", text)
        Assert.EndsWith("</html>" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub SingleBarWritesColumnsRowsTitleAndStyle()
        Dim text = Html("SingleBarGraphBlack.aspx", "Column1", "'string', 'Rubro'", "Column2", "'number', 'Monto'",
                        "TheData", Rows, "Titutlo", "Gasto por rubro", "style", Style)
        Assert.Contains("var data = new google.visualization.DataTable();" & vbCrLf & "            data.addColumn('string', 'Rubro');" & vbCrLf & "            data.addColumn('number', 'Monto');" & vbCrLf & "            data.addRows(" & Rows & ");", text)
        Assert.Contains("'title': 'Gasto por rubro',", text)
        Assert.Contains("new google.visualization.BarChart(", text)
        Assert.EndsWith("</html>", text)
    End Sub

    <Fact>
    Public Sub MultipleBarWritesTableTitleAndStyle()
        Dim table = "[['Rubro', '2025', '2026'], ['Papeleria', 120, 140], ['Equipo', 300, 250]]"
        Dim text = Html("MultipleBarGraphBlack.aspx", "TheData", table, "Titutlo", "Gasto por periodo", "style", Style)
        Assert.Contains("var data = google.visualization.arrayToDataTable(" & table & ");", text)
        Assert.Contains("'title': 'Gasto por periodo',", text)
        Assert.Contains("new google.visualization.BarChart(", text)
        Assert.EndsWith("</html>" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub GaugeDrawsTheEmptyTableThenTheFilledOne()
        Dim empty = "[['Label', 'Value'], ['Avance', 0], ['Meta', 0]]"
        Dim filled = "[['Label', 'Value'], ['Avance', 72], ['Meta', 95]]"
        Dim text = Html("GaugeGraphBlack.aspx", "TheEmptyData", empty, "MixRedLine", "90", "TheData", filled, "style", Style)
        Assert.Contains("var emptyData = google.visualization.arrayToDataTable(" & empty & ");", text)
        Assert.Contains("redFrom: 90,", text)
        Assert.Contains("chart.draw(emptyData, options);", text)
        Assert.Contains("var filledData = google.visualization.arrayToDataTable(" & filled & ");" & vbCrLf & "            chart.draw(filledData, options);", text)
        ' Both draw calls are asserted present above, so these indexes are real positions, and the
        ' empty gauge is drawn before the filled one.
        Assert.True(text.IndexOf("chart.draw(emptyData") < text.IndexOf("chart.draw(filledData"))
        Assert.EndsWith("</html>" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub MarkupInAValueIsRefusedAndNoChartIsWritten()
        ' Sends a script tag as the title and expects a 500 response with no chart-drawing code in
        ' the body.
        Dim response = Open("DonutGraphBlack.aspx", "Column1", "'string', 'Rubro'", "Titutlo", "<script>alert(1)</script>")
        Assert.Equal(HttpStatusCode.InternalServerError, response.StatusCode)
        Assert.DoesNotContain("drawChart", response.Content.ReadAsStringAsync().Result)
    End Sub
End Class
