''' <summary>
''' On load, the form initializes its embedded WebView2 control and opens a fixed page, reporting
''' any failure in a message box.
''' </summary>
Public Class F_Browse

    Private Async Sub F_Browse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim url As String = "http://docs.example/page/vkk2.php"
        Await InitializeWebView2(url)
    End Sub

    Private Async Function InitializeWebView2(url As String) As Task
        Try
            ' CoreWebView2 stays unset until this awaited setup finishes, so Navigate must follow
            ' it.
            Await Me.wbViev.EnsureCoreWebView2Async(Nothing)
            Me.wbViev.CoreWebView2.Navigate(url)
        Catch ex As Exception
            MessageBox.Show("Ошибка: " & ex.Message)
        End Try
    End Function
End Class
