' Renders a chart page with a '#192B37' background by writing text straight to the response. The
' constructor loads the shared string resource and dependency list once per type.
' FrameworkInitialize points the page at that resource and installs one render delegate.
' __Render__control1 then interleaves resource slices with Column1, Column2, TheData, Titutlo and
' style from the GalmelioPAA.DonutGraphBlack base.
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports GalmelioPAA

Namespace ASP
Public Class webcomponent_test_black_donutgraphblack_aspx
    Inherits GalmelioPAA.DonutGraphBlack
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/WebComponent/Test/Black/DonutGraphBlack.aspx"
        ' Only the first instance fills the shared fields; later instances reuse the same resource
        ' and dependency objects.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(0) As String
            dependencies(0) = "~/WebComponent/Test/Black/DonutGraphBlack.aspx"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' False means handlers such as Page_Load are not wired up by name.
    ''' </summary>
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
    Private Sub __BuildControlTree(ByVal __ctrl As webcomponent_test_black_donutgraphblack_aspx)
        Me.InitializeCulture()
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' Values are written as-is, with no encoding: Column1 and Column2 become addColumn
        ' arguments and TheData the addRows argument, so each must already be valid JavaScript.
        Me.WriteUTF8ResourceString(__w, 4022, 1058, True)
        __w.Write(Column1)
        __w.Write(");" & vbCrLf & "            data.addColumn(")
        __w.Write(Column2)
        __w.Write(");" & vbCrLf & "            data.addRows(")
        __w.Write(TheData)
        ' Titutlo lands inside a single-quoted string, so a single quote in it ends the string
        ' early.
        __w.Write(");" & vbCrLf & vbCrLf & "            // Set chart options" & vbCrLf & "            var options = {" & vbCrLf & "                backgroundColor: '#192B37'," & vbCrLf & "                backgroundColor: { fill: '#192B37' }," & vbCrLf & "                'title': '")
        __w.Write(Titutlo)
        ' Picks up the resource where the first slice ended: 4022 + 1058 = 5080.
        Me.WriteUTF8ResourceString(__w, 5080, 643, True)
        __w.Write(style)
        __w.Write("""></div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must come before rendering, since both WriteUTF8ResourceString calls read this resource.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -957128423
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
