' Stand-in for the WebView2 control, whose browser runtime can't be had here: a plain control with the
' designer properties F_Browse sets, that shows the address CoreWebView2.Navigate was given.
Imports System.ComponentModel

Namespace Microsoft.Web.WebView2.WinForms

    Public Class WebView2
        Inherits Label
        Implements ISupportInitialize

        Public Property AllowExternalDrop As Boolean
        Public Property CreationProperties As Object
        Public Property DefaultBackgroundColor As Color
        Public Property ZoomFactor As Double
        Public ReadOnly Property CoreWebView2 As Core.CoreWebView2

        Public Function EnsureCoreWebView2Async(ByVal environment As Object) As Task
            If _CoreWebView2 Is Nothing Then _CoreWebView2 = New Core.CoreWebView2(Me)
            Return Task.FromResult(0)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Microsoft.Web.WebView2.Core

    Public Class CoreWebView2
        Private ReadOnly view As WinForms.WebView2

        Friend Sub New(ByVal owner As WinForms.WebView2)
            view = owner
        End Sub

        Public Sub Navigate(ByVal uri As String)
            view.Text = uri
        End Sub
    End Class

End Namespace
