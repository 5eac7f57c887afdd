''' <summary>
''' Answers the modal dialogs (InputBox, MsgBox, file and folder dialogs) that a job opens, the way a
''' user would: the text is typed into the dialog's first text box and the dialog is accepted.
''' </summary>
Friend Class Dialogs
    Private WithEvents tick As New Timer With {.Interval = 150}
    Private ReadOnly answers As New Queue(Of String)

    Public Sub New(ParamArray texts() As String)
        For Each t In texts
            answers.Enqueue(t)
        Next
        tick.Start()
    End Sub

    Private Sub Tick_Tick(sender As Object, e As EventArgs) Handles tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            tick.Stop()
            Dim box = AllControls(f).FirstOrDefault(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
            If box IsNot Nothing AndAlso answers.Count > 0 Then box.Text = answers.Dequeue()
            If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
            tick.Start()
            Exit For
        Next
    End Sub

    Private Shared Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each inner In AllControls(child)
                Yield inner
            Next
        Next
    End Function

    Public Sub [Stop]()
        tick.Stop()
    End Sub
End Class
