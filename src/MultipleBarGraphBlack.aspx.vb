' Renders a chart page from TheData, Titutlo and style on the GalmelioPAA.MultipleBarGraphBlack
' base. The first instance loads the string resource and dependency list into shared fields.
' FrameworkInitialize then sets the resource pointer, installs __Render__control1 as the only
' render path and turns on request validation. Output is two resource slices with the values
' written between them.
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports GalmelioPAA

Namespace ASP
''' <summary>
''' Dark multiple bar chart page. It has no addColumn calls, so TheData alone must carry the header
''' row and the rows for arrayToDataTable.
''' </summary>
Public Class webcomponent_test_black_multiplebargraphblack_aspx
    Inherits GalmelioPAA.MultipleBarGraphBlack
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/WebComponent/Test/Black/MultipleBarGraphBlack.aspx"
        ' Shared fields are filled only once; later instances skip this block.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(0) As String
            dependencies(0) = "~/WebComponent/Test/Black/MultipleBarGraphBlack.aspx"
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
    ''' Returning False stops Page_Load-style methods from being hooked up by name.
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
    Private Sub __BuildControlTree(ByVal __ctrl As webcomponent_test_black_multiplebargraphblack_aspx)
        Me.InitializeCulture()
        ' The render delegate replaces child-control rendering, so __Render__control1 produces the
        ' whole response.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' Writes the slice from 0 with size 758; the next slice starts at 758, so the two are
        ' contiguous.
        Me.WriteUTF8ResourceString(__w, 0, 758, True)
        ' TheData is emitted unencoded right before ");", so it must be a complete JavaScript
        ' argument.
        __w.Write(TheData)
        __w.Write(");" & vbCrLf & "            " & vbCrLf & "            var options = {" & vbCrLf & "                annotations: {" & vbCrLf & "                    textStyle: { color: 'white' }" & vbCrLf & "                }," & vbCrLf & "                backgroundColor: '#192B37'," & vbCrLf & "                'title': '")
        ' Titutlo sits inside single quotes in the options object; a single quote in the value
        ' ends that string.
        __w.Write(Titutlo)
        Me.WriteUTF8ResourceString(__w, 758, 796, True)
        __w.Write(style)
        __w.Write("""></div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 369184611
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
