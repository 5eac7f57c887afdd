Public Class F_Browse

    Private Async Sub F_Browse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim puth_n As String = "http://docs.example/page/vkk2.php"
        Await InitializeWebView2(puth_n)
    End Sub

    Private Async Function InitializeWebView2(puth_n As String) As Task
        Try
            ' CoreWebView2 stays Nothing until this completes, so Navigate must come after the
            ' await.
            Await Me.wbViev.EnsureCoreWebView2Async(Nothing)
            Me.wbViev.CoreWebView2.Navigate(puth_n)
        Catch ex As Exception
            ' On failure the window stays open with an empty view.
            MessageBox.Show("Ошибка: " & ex.Message)
        End Try
    End Function
End Class
