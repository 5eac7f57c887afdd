Imports AppMy = F_VyborkaKK.My

''' <summary>
''' xUnit runs tests of one collection one after another, so these tests never share the default
''' My.Forms instances and user settings with VodaTests at the same time.
''' </summary>
<Collection("forms")>
Public Class MainTests

    <Fact>
    Public Sub StartRunsInTrialModeWithCountdownAndLicenceLabel()
        Dim f As New F_Main()
        f.Show()
        Assert.EndsWith(" v." & GetType(F_Main).Assembly.GetName().Version.ToString(), f.Text)
        Assert.True(f.tmLic.Enabled)
        Assert.True(f.lblTime.Visible)
        Assert.True(f.lblUserError.Visible)
        ' The countdown starts somewhere in 120..899 seconds. Wait(1300) pumps the message loop
        ' long enough for tmLic to tick at least once, so endWork must drop.
        Assert.InRange(f.endWork, 120, 899)
        Dim before = f.endWork
        Wait(1300)
        Assert.True(f.endWork < before)
        Assert.StartsWith("Реклама через - ", f.lblTime.Text)
        ' Opening the main form fills the default F_Plata instance with the system user name and a
        ' non-empty ID.
        Assert.Equal(Environment.UserName, AppMy.MyProject.Forms.F_Plata.txtUserName.Text)
        Assert.NotEqual("", AppMy.MyProject.Forms.F_Plata.lblID.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub MenuOpensChildrenMaximisedAndHighlightsTheActiveOne()
        Dim f As New F_Main()
        f.Show()
        ' The menu click opens the default F_Base as a maximised MDI child and paints its menu
        ' item with ErrColor.
        f.mnuData.PerformClick()
        Assert.Same(f, AppMy.MyProject.Forms.F_Base.MdiParent)
        Assert.Equal(FormWindowState.Maximized, AppMy.MyProject.Forms.F_Base.WindowState)
        Assert.Equal(AppMy.MySettings.Default.ErrColor, f.mnuData.BackColor)
        ' Moving to a second child paints the new item and returns the previous item to
        ' Transparent, so only one item is highlighted at a time.
        f.mnuPB.PerformClick()
        Assert.Equal("F_PB", f.ActiveMdiChild.Name)
        Assert.Equal(AppMy.MySettings.Default.ErrColor, f.mnuPB.BackColor)
        Assert.Equal(Color.Transparent, f.mnuData.BackColor)
        f.СправкаToolStripMenuItem.PerformClick()
        Assert.Equal("http://docs.example/page/vkk2.php", AppMy.MyProject.Forms.F_Browse.wbViev.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub RegistrationKeepsTheTypedNameAndClosingKeepsSizeAndPosition()
        ' The Finally resets the settings, so the typed name and the window size stored here never
        ' reach later tests.
        Try
            Dim f As New F_Main()
            f.Show()
            AppMy.MyProject.Forms.F_Plata.Show()
            AppMy.MyProject.Forms.F_Plata.txtUserName.Text = "Иванов"
            AppMy.MyProject.Forms.F_Plata.Close()
            f.Size = New Size(1000, 700)
            ' Closing stores the size, and the second F_Main restores it. UserID stays empty
            ' because only a name was typed.
            f.Close()
            Dim again As New F_Main()
            again.Show()
            Assert.Equal("Иванов", AppMy.MyProject.Forms.F_Plata.txtUserName.Text)
            Assert.Equal(New Size(1000, 700), again.Size)
            Assert.Equal("", AppMy.MySettings.Default.UserID)
            again.Close()
        Finally
            AppMy.MySettings.Default.Reset()
        End Try
    End Sub

    <Fact>
    Public Sub AFirstSaveInAnEmptyStoreKeepsTheDefaults()
        ' Deletes every user.config under LocalApplicationData whose path has the test assembly's
        ' name followed by "_", so the settings store starts empty.
        For Each f In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories)
            If f.Contains(GetType(MainTests).Assembly.GetName().Name & "_") Then IO.File.Delete(f)
        Next
        Dim first As New AppMy.MySettings()
        Assert.Equal("", first.UserName)
        ' Saves a fresh settings object, then reloads Default from that first file. The checks
        ' below prove the defaults were written and read back intact.
        first.Save()
        AppMy.MySettings.Default.Reload()
        Dim v = VodaTests.OpenVoda()
        Well(v.grdData, 0, "В-1", 11, "У-1", 12, "СМ-6")
        ' Typing the node and then the СМ again makes the СМ the last edit of the row, so its
        ' tooltip reflects the check against У-1.
        Type(v.grdData, 0, 11, "У-1")
        Type(v.grdData, 0, 12, "СМ-6")
        Assert.Equal("", v.grdData.Rows(0).Cells(12).ToolTipText)
        v.grdData.CurrentCell = v.grdData.Rows(0).Cells(1)
        ' Moving the current cell refreshes the picture panel: both СМ pictures are framed as
        ' allowed, and the unit picture takes its fixed default colour.
        Assert.Equal({BorderStyle.Fixed3D, BorderStyle.Fixed3D}, {v.CmPicture1.BorderStyle, v.CmPicture6.BorderStyle})
        Assert.Equal(Color.FromArgb(192, 255, 192), v.UnitPicture1.BackColor)
        v.Close()
        Dim k = KanalTests.OpenKanal()
        Well(k.grdData, 0, "К-1", 3, "200", 6, "160")
        ' The channel form's own rule still colours column 6 with its fixed default after the
        ' reload.
        Assert.Equal(Color.FromArgb(255, 128, 128), k.grdData.Rows(0).Cells(6).Style.BackColor)
        k.Close()
    End Sub
End Class
