' Asks on closing whether to save edited gilza data, and on Yes writes the first three columns of
' each grdGData row to gilza.csv.
Imports System.IO

Partial Public Class F_Kanal
    Inherits System.Windows.Forms.Form

    Private Sub F_Kanal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Without pending edits, or on No, the form closes without writing, and closing is never
        ' cancelled.
        If GilzaDataEdit Then
            If MsgBox("Вы желаете сохранить изменения в базе подбора гильз?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Завершение приложения") = MsgBoxResult.Yes Then
                ' запись в файл базы подбора измененные данные
                Dim s As String = ""
                For i As Integer = 0 To grdGData.RowCount - 1
                    ' Rows are joined by CRLF with none trailing; an empty grid writes an empty
                    ' file.
                    If i = 0 Then
                        s = grdGData.Rows(i).Cells(0).Value & ";" & grdGData.Rows(i).Cells(1).Value & ";" & grdGData.Rows(i).Cells(2).Value
                    Else
                        s = s & vbCrLf & grdGData.Rows(i).Cells(0).Value & ";" & grdGData.Rows(i).Cells(1).Value & ";" & grdGData.Rows(i).Cells(2).Value
                    End If
                Next
                ' Overwrites the whole file in the application folder.
                File.WriteAllText(My.Application.Info.DirectoryPath & "\gilza.csv", s)
            End If
        End If
    End Sub

End Class
