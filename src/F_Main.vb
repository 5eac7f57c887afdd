''' <summary>
''' MDI main window that opens each work form as a maximised child and highlights the menu item of
''' the active child. On load it fills the F_Plata dialog from saved settings or machine values and
''' checks a licence. The licence passes only when today is not past the dialog's date and the hex
''' serial of drive C matches the saved UserID. Otherwise a per-second countdown runs in endWork;
''' when it reaches zero, the toolbar is disabled and F_Plata is shown modally. Window position and
''' size are saved on close and restored on the next load.
''' </summary>
Public Class F_Main

    ''' <summary>
    ''' Seconds left in the countdown. It is set once on load and lowered by each tmLic tick while
    ''' F_Plata is hidden.
    ''' </summary>
    Public endWork As Integer

    Private Sub mnuVKK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVKK.Click
        ' F_Kanal is the default form instance, so choosing the menu again brings the same child
        ' forward rather than opening a second copy.
        With F_Kanal
            .MdiParent = Me
            .Show()
            .Select()
            .WindowState = FormWindowState.Maximized
        End With
    End Sub

    Private Sub mnuVVK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVVK.Click
        With F_Voda
            .MdiParent = Me
            .Show()
            .Select()
            .WindowState = FormWindowState.Maximized
        End With
    End Sub

    Private Sub mnuPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPB.Click
        With F_PB
            .MdiParent = Me
            .Show()
            .Select()
            .WindowState = FormWindowState.Maximized
        End With

    End Sub

    Private Sub ПоддержатьПроектToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПоддержатьПроектToolStripMenuItem.Click
        F_Plata.ShowDialog()
    End Sub

    Private Sub F_Main_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        Try
            mnuVKK.BackColor = Color.Transparent
            mnuVVK.BackColor = Color.Transparent
            mnuPB.BackColor = Color.Transparent
            mnuData.BackColor = Color.Transparent

            ' When the last child closes, ActiveMdiChild is Nothing and reading Name throws; the
            ' Catch then leaves every item transparent.
            Select Case ActiveMdiChild.Name
                Case F_Kanal.Name
                    mnuVKK.BackColor = My.Settings.ErrColor
                Case F_Voda.Name
                    mnuVVK.BackColor = My.Settings.ErrColor
                Case F_PB.Name
                    mnuPB.BackColor = My.Settings.ErrColor
                Case F_Base.Name
                    mnuData.BackColor = My.Settings.ErrColor
            End Select

        Catch ex As Exception
            mnuVKK.BackColor = Color.Transparent
            mnuVVK.BackColor = Color.Transparent
            mnuPB.BackColor = Color.Transparent
            mnuData.BackColor = Color.Transparent
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Returns -1, 0 or 1 with no declared type (Object). For example, today after the licence date
    ''' gives 1.
    ''' </summary>
    Public Function DateCompare(ByVal d1 As Date, ByVal d2 As Date)
        Select Case Date.Compare(d1, d2)
            Case Is < 0
                Return -1
            Case Is > 0
                Return 1
            Case Else
                Return 0 ' Equal
        End Select
    End Function

    Private Sub F_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With F_Plata
            ' Each setting left empty is replaced by a value taken from the machine: the Windows
            ' user name here, and the hex serial of drive C for the ID.
            If My.Settings.UserName = "" Then
                .txtUserName.Text = CreateObject("wscript.network").UserName
            Else
                .txtUserName.Text = My.Settings.UserName
            End If

            If My.Settings.UserID = "" Then
                .lblID.Text = Hex(CreateObject("Scripting.FileSystemObject").GetDrive("C").SerialNumber)
            Else
                .lblID.Text = My.Settings.UserID
            End If

            If My.Settings.UserDate = "" Then
                ' With no stored date, a fixed literal is parsed by CDate under the current
                ' culture and shown as a long date.
                .lblDate.Text = FormatDateTime(CDate("31.12.2024"), DateFormat.LongDate)
            Else
                .lblDate.Text = My.Settings.UserDate
            End If

            If My.Settings.UserEmail = "" Then
                .txtEmail.Text = ""
            Else
                .txtEmail.Text = My.Settings.UserEmail
            End If

        End With

        Dim re As New Random

        ' Random.Next excludes its upper bound, so the countdown starts between 120 and 899
        ' seconds.
        endWork = re.Next(120, 900)
        Me.Text = Me.Text & " v." & My.Application.Info.Version.ToString


        ' And evaluates both sides. The serial is compared with the UserID setting, not with the
        ' label, which may hold a freshly computed serial.
        If DateCompare(Now.Date, CDate(F_Plata.lblDate.Text)) <> 1 And _
            Hex(CreateObject("Scripting.FileSystemObject").GetDrive("C").SerialNumber) = My.Settings.UserID Then
            tsMain.Enabled = True
            lblTime.Visible = False
        Else
            ' The user-error label appears only on an ID mismatch; an expired date alone just
            ' starts the countdown.
            If Not Hex(CreateObject("Scripting.FileSystemObject").GetDrive("C").SerialNumber) = My.Settings.UserID Then
                lblUserError.Visible = True
            End If
            lblTime.Visible = True
            tmLic.Enabled = True
        End If

        ' A saved width of zero means no size has been stored yet, so defaults are used instead.
        If My.Settings.MeSize.Width <> 0 Then
            Me.Size = My.Settings.MeSize
            Me.Location = My.Settings.MePosition
        Else
            Me.Width = 900
            Me.Height = 600
        End If

    End Sub

    Private Sub tStop_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmLic.Tick
        ' The countdown pauses while the dialog is open.
        If F_Plata.Visible = True Then Exit Sub

        endWork -= 1

        ' For example, endWork = 125 gives 2 minutes and 5 seconds, shown as 2:05.
        Dim minutes As Integer = CInt(endWork) \ 60
        Dim seconds As Integer = CInt(endWork) Mod 60
        Dim timeString As String = $"{minutes}:{seconds:D2}"

        lblTime.Text = "Реклама через - " & timeString

        If endWork <= 0 Then
            ' The timer is stopped before ShowDialog, because ticks still arrive during the modal
            ' loop and would open the dialog again.
            tmLic.Enabled = False
            tsMain.Enabled = False
            F_Plata.tm.Enabled = True
            F_Plata.ShowDialog()
        End If

    End Sub

    Private Sub mnuData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuData.Click
        With F_Base
            .MdiParent = Me
            .Show()
            .Select()
            .WindowState = FormWindowState.Maximized
        End With

    End Sub

    Private Sub F_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.MePosition = Me.Location
        ' The size is kept unless both width and height are zero.
        If Me.Height <> 0 Or Me.Width <> 0 Then
            My.Settings.MeSize = Me.Size
        End If
        ' A minimised window lies off screen at its icon's size; RestoreBounds keeps the place and
        ' size it had before.
        If Me.WindowState = FormWindowState.Minimized Then My.Settings.MePosition = Me.RestoreBounds.Location : My.Settings.MeSize = Me.RestoreBounds.Size
        ' Persists the bounds that F_Main_Load reads back on the next start.
        My.Settings.Save()
    End Sub

    Private Sub СправкаToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СправкаToolStripMenuItem.Click
        With F_Browse
            .MdiParent = Me
            .Show()
            .Select()
            .WindowState = FormWindowState.Maximized
        End With

    End Sub

End Class
