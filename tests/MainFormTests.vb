''' <summary>
''' Checks that MainForm fills its controls from My.Settings when it is shown and writes edited
''' values back when it closes. It also checks that the startup box adds and removes the program's
''' value under the current user's Run key.
''' </summary>
Public Class MainFormTests

    <Fact>
    Public Sub SettingsFillTheWindowAndChangesAreKeptWhenItCloses()
        ' These settings must be set before Show, because the form reads them only in its Load
        ' handler.
        My.Settings.DirectoryPath = "/shots/"
        My.Settings.ScreenName = "Pic"
        My.Settings.PhotoFormat = "JPG"
        My.Settings.JPGQuality = 40
        My.Settings.PrintMode = "FullScreen"
        With My.MyProject.Forms.MainForm
            .Show()
            Assert.Equal("/shots/", .txtDirectory.Text)
            Assert.Equal("Pic", .ScreenshotName)
            Assert.True(.radioJPG.Checked And Not .radioPNG.Checked)
            Assert.Equal(40, .tbQuality.Value)
            Assert.True(.radioFullScreen.Checked And Not .radioRectangle.Checked)

            .txtDirectory.Text = "/other/"
            .txtScreenName.Text = "Snap"
            .radioPNG.Checked = True
            .tbQuality.Value = 70
            .radioRectangle.Checked = True
            ' Closing raises FormClosing, and that handler copies each control back into
            ' My.Settings.
            .Close()
        End With
        Assert.Equal("/other/", My.Settings.DirectoryPath)
        Assert.Equal("Snap", My.Settings.ScreenName)
        Assert.Equal("PNG", My.Settings.PhotoFormat)
        Assert.Equal(70, My.Settings.JPGQuality)
        Assert.Equal("Rectangle", My.Settings.PrintMode)
    End Sub

    <Fact>
    Public Sub StartWithWindowsAddsAndRemovesTheRunValue()
        Dim RunKey As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run"
        ' With True stored, Load checks the box, and its CheckedChanged handler writes the Run
        ' value before the first assert.
        My.Settings.WinStartup = True
        With My.MyProject.Forms.MainForm
            .Show()
            Assert.Equal(Application.ExecutablePath, Registry.GetValue(RunKey, "Print Screen Pro", Nothing))
            .chkStartup.Checked = False
            Assert.Null(Registry.GetValue(RunKey, "Print Screen Pro", Nothing))
            .Close()
        End With
        ' Unchecking the box is saved to the setting only when the window closes.
        Assert.False(My.Settings.WinStartup)
    End Sub

End Class
