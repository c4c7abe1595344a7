' Renders a chart page with a '#192B37' background from values on the GalmelioPAA.GaugeGraphBlack
' base. The constructor loads the shared resource and dependency list once per type.
' FrameworkInitialize sets the resource pointer before installing the render delegate.
' __Render__control1 then writes resource slices and TheEmptyData, MixRedLine, TheData and style
' in a fixed order.
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports GalmelioPAA

Namespace ASP
Public Class webcomponent_test_black_gaugegraphblack_aspx
    Inherits GalmelioPAA.GaugeGraphBlack
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/WebComponent/Test/Black/GaugeGraphBlack.aspx"
        ' Guards the one-time load, so later instances share the same resource and dependency
        ' objects.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(0) As String
            dependencies(0) = "~/WebComponent/Test/Black/GaugeGraphBlack.aspx"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As webcomponent_test_black_gaugegraphblack_aspx)
        Me.InitializeCulture()
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 2860, 696, True)
        ' TheEmptyData is followed by ");", and TheData is followed by the chart.draw(filledData,
        ' options) call; both are written unencoded, so they must be valid JavaScript.
        __w.Write(TheEmptyData)
        __w.Write(");" & vbCrLf & vbCrLf & "            var options = {" & vbCrLf & "                width: '100%', height: '100%'," & vbCrLf & "                redFrom: ")
        ' MixRedLine is written bare after redFrom:, so it must be a bare JavaScript value; text
        ' would need its own quotes.
        __w.Write(MixRedLine)
        ' Continues the resource right after the first slice: 2860 + 696 = 3556.
        Me.WriteUTF8ResourceString(__w, 3556, 466, True)
        __w.Write(TheData)
        __w.Write(");" & vbCrLf & "            chart.draw(filledData, options);" & vbCrLf & "        }" & vbCrLf & "    </script>" & vbCrLf & "</head>" & vbCrLf & vbCrLf & "<body style=""background-color:#192B37"">" & vbCrLf & "    <div id=""chart_div"" style=""")
        ' style fills the chart div's double-quoted style attribute, so a double quote in it would
        ' close the attribute.
        __w.Write(style)
        __w.Write("""></div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Set before __BuildControlTree so the render delegate can read resource slices.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1618563296
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
