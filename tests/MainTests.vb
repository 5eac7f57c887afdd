Imports AppMy = F_VyborkaKK.My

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
        Assert.InRange(f.endWork, 120, 899)
        Dim before = f.endWork
        Wait(1300)
        Assert.True(f.endWork < before)
        Assert.StartsWith("Реклама через - ", f.lblTime.Text)
        Assert.Equal(Environment.UserName, AppMy.MyProject.Forms.F_Plata.txtUserName.Text)
        Assert.NotEqual("", AppMy.MyProject.Forms.F_Plata.lblID.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub MenuOpensChildrenMaximisedAndHighlightsTheActiveOne()
        Dim f As New F_Main()
        f.Show()
        f.mnuData.PerformClick()
        Assert.Same(f, AppMy.MyProject.Forms.F_Base.MdiParent)
        Assert.Equal(FormWindowState.Maximized, AppMy.MyProject.Forms.F_Base.WindowState)
        Assert.Equal(AppMy.MySettings.Default.ErrColor, f.mnuData.BackColor)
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
        Try
            Dim f As New F_Main()
            f.Show()
            AppMy.MyProject.Forms.F_Plata.Show()
            AppMy.MyProject.Forms.F_Plata.txtUserName.Text = "Иванов"
            AppMy.MyProject.Forms.F_Plata.Close()
            f.Size = New Size(1000, 700)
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
End Class
