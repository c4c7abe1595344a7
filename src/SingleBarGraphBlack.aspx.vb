' Renders a chart page from Column1, Column2, TheData, Titutlo and style on the
' GalmelioPAA.SingleBarGraphBlack base. The constructor caches the string resource and dependency
' list in shared fields on first use. FrameworkInitialize points the page at that resource and
' installs the render delegate. __Render__control1 then writes resource slices and values in a
' fixed order.
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports GalmelioPAA

Namespace ASP
Public Class webcomponent_test_black_singlebargraphblack_aspx
    Inherits GalmelioPAA.SingleBarGraphBlack
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/WebComponent/Test/Black/SingleBarGraphBlack.aspx"
        ' Only the first instance fills the shared fields; later ones reuse them.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(0) As String
            dependencies(0) = "~/WebComponent/Test/Black/SingleBarGraphBlack.aspx"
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
    Private Sub __BuildControlTree(ByVal __ctrl As webcomponent_test_black_singlebargraphblack_aspx)
        Me.InitializeCulture()
        ' With this delegate set, rendering skips child controls and calls __Render__control1
        ' directly.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 1554, 690, True)
        ' Column1 and Column2 become addColumn arguments and TheData the addRows argument; all are
        ' written without encoding, so each must already be valid JavaScript.
        __w.Write(Column1)
        __w.Write(");" & vbCrLf & "            data.addColumn(")
        __w.Write(Column2)
        __w.Write(");" & vbCrLf & "            data.addRows(")
        __w.Write(TheData)
        __w.Write(");" & vbCrLf & vbCrLf & "            var options = {" & vbCrLf & "                annotations: {" & vbCrLf & "                    textStyle: { color: 'white' }" & vbCrLf & "                }," & vbCrLf & "                backgroundColor: '#192B37'," & vbCrLf & "                'title': '")
        __w.Write(Titutlo)
        ' Starts where the first slice ended: 1554 + 690 = 2244.
        Me.WriteUTF8ResourceString(__w, 2244, 616, True)
        __w.Write(style)
        ' No line break follows </html> in this page's output.
        __w.Write("""></div>" & vbCrLf & "</body>" & vbCrLf & "</html>")
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Enables request validation, so form, query string and cookie values are checked when
        ' first read.
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 953806025
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
