''' <summary>
''' Keeps the capture options on this window, loading them from My.Settings when it loads and
''' writing them back when it closes, and polls the clipboard with a timer to catch a screen
''' capture. When an image appears, the timer stops, the clipboard is cleared, a sound plays and the
''' primary screen is copied into a bitmap that becomes the overlay's background. The overlay then
''' opens so a rectangle can be chosen, or, in full screen mode, the bitmap goes straight to the
''' viewer's picture box. The detector stays stopped until other code starts it again.
''' </summary>
Public Class MainForm

    'The name screenshots are saved under
    Public ReadOnly Property ScreenshotName As String
        Get
            Return txtScreenName.Text
        End Get
    End Property

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDirectory.Text = My.Settings.DirectoryPath
        txtScreenName.Text = My.Settings.ScreenName
        ' If the stored format is neither "PNG" nor "JPG", both radios stay unchecked, and saving
        ' then writes nothing.
        radioPNG.Checked = (My.Settings.PhotoFormat = "PNG")
        radioJPG.Checked = (My.Settings.PhotoFormat = "JPG")
        ' A TrackBar throws if the value lies outside its Minimum and Maximum, so the stored
        ' quality must stay within the bar's range.
        tbQuality.Value = My.Settings.JPGQuality
        ' Setting this raises CheckedChanged only when the value differs from the current one, and
        ' the handler then rewrites the Run value.
        chkStartup.Checked = My.Settings.WinStartup
        radioRectangle.Checked = (My.Settings.PrintMode = "Rectangle")
        radioFullScreen.Checked = (My.Settings.PrintMode = "FullScreen")
        TimerDetector.Start()
    End Sub

    'The Print Screen key puts the screen's picture on the clipboard
    Private Sub TimerDetector_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDetector.Tick
        If My.Computer.Clipboard.ContainsImage() Then
            ' The timer stays stopped while the capture is handled, so no second overlay can open
            ' before the detector is restarted.
            TimerDetector.Stop()
            ' Without clearing, the same image would be detected again on the next tick after the
            ' timer restarts.
            My.Computer.Clipboard.Clear()
            My.Computer.Audio.Play(My.Resources.screenshot, AudioPlayMode.Background)

            ' The bitmap is sized to My.Computer.Screen, the primary screen, so other monitors are
            ' not captured.
            Dim Screenshot As New Bitmap(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height)
            Using Copier As Graphics = Graphics.FromImage(Screenshot)
                Copier.CopyFromScreen(My.Computer.Screen.Bounds.Location, New Point(0, 0), Screenshot.Size)
            End Using
            'The overlay covers the screen with it, since it copies from the screen at its own coordinates
            RectangleForm.BackgroundImage = Screenshot
            RectangleForm.Bounds = My.Computer.Screen.Bounds

            If radioFullScreen.Checked Then
                PrintScreenForm.pbMain.Image = Screenshot
                ' In full screen mode the overlay is not shown; it still holds the frozen screen
                ' as its background.
                RectangleForm.SetParametres()
            Else
                RectangleForm.Show()
            End If
        End If
    End Sub

    'My.Application saves the settings at shutdown
    Private Sub MainForm_FormClosing(ByVal sender As System.Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.DirectoryPath = txtDirectory.Text
        My.Settings.ScreenName = txtScreenName.Text
        ' When neither radio is checked, the stored format and print mode are left unchanged.
        If radioPNG.Checked Then My.Settings.PhotoFormat = "PNG"
        If radioJPG.Checked Then My.Settings.PhotoFormat = "JPG"
        My.Settings.JPGQuality = tbQuality.Value
        My.Settings.WinStartup = chkStartup.Checked
        If radioRectangle.Checked Then My.Settings.PrintMode = "Rectangle"
        If radioFullScreen.Checked Then My.Settings.PrintMode = "FullScreen"
    End Sub

    'Start with Windows
    Private Sub chkStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartup.CheckedChanged
        ' CreateSubKey opens the Run key, or creates it if it does not exist.
        Using RunKey = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            If chkStartup.Checked Then
                RunKey.SetValue("Print Screen Pro", Application.ExecutablePath)
            Else
                ' Passing False means no exception is raised when the value is already absent.
                RunKey.DeleteValue("Print Screen Pro", False)
            End If
        End Using
    End Sub

End Class
