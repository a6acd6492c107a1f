''' <summary>
''' Calls the viewer's Saver directly on a generated picture, after filling in the folder, name and
''' format on the main window. The tests check numbered file names, that the JPG quality comes from
''' the trackbar, and that nothing is saved when no format is chosen. They also check whether the
''' detector is restarted.
''' </summary>
Public Class SaveTests

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own empty folder. The
    ''' trailing separator lets file names be appended directly.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar

    'Chooses the folder and name on the main window, then the format; neither is checked when both are False
    Private Sub ChooseFormat(Png As Boolean, Jpg As Boolean)
        Directory.CreateDirectory(Folder)
        With My.MyProject.Forms.MainForm
            .txtDirectory.Text = Folder
            .txtScreenName.Text = "Shot"
            .radioPNG.Checked = Png
            .radioJPG.Checked = Jpg
            ' With the timer stopped, the Enabled asserts show whether Saver itself restarted the
            ' detector.
            .TimerDetector.Stop()
        End With
    End Sub

    'A picture with detail, so that the JPG quality shows in the file's size
    Private Sub SavePicture()
        Dim Picture As New Bitmap(64, 48)
        For X = 0 To 63
            For Y = 0 To 47
                ' The blue channel stays in range because X Xor Y is at most 63 here, so 63 * 4 =
                ' 252.
                Picture.SetPixel(X, Y, Color.FromArgb((X * 37 + Y * 91) Mod 256, (X * Y) Mod 256, (X Xor Y) * 4))
            Next
        Next
        My.MyProject.Forms.PrintScreenForm.pbMain.Image = Picture
        My.MyProject.Forms.PrintScreenForm.Saver()
    End Sub

    <Fact>
    Public Sub PngIsSavedUnderTheNextFreeNumberAndTheDetectorResumes()
        ChooseFormat(True, False)
        SavePicture()
        SavePicture()
        Assert.True(File.Exists(Folder & "Shot (1).png"))
        ' The second save of the same name lands on the next free number, (2).
        Assert.Equal(New Size(64, 48), Image.FromFile(Folder & "Shot (2).png").Size)
        Assert.True(My.MyProject.Forms.MainForm.TimerDetector.Enabled)
    End Sub

    <Fact>
    Public Sub JpgIsSavedAtTheTrackbarsQuality()
        ChooseFormat(False, True)
        My.MyProject.Forms.MainForm.tbQuality.Value = 5
        SavePicture()
        My.MyProject.Forms.MainForm.tbQuality.Value = 95
        SavePicture()
        ' A quality of 5 compresses harder than 95, so the first file must be the smaller one.
        Assert.True(New FileInfo(Folder & "Shot (1).jpg").Length < New FileInfo(Folder & "Shot (2).jpg").Length)
    End Sub

    <Fact>
    Public Sub NeitherFormatCheckedSavesNothing()
        ChooseFormat(False, False)
        SavePicture()
        Assert.Empty(Directory.GetFiles(Folder))
        ' The detector stays stopped when nothing was saved.
        Assert.False(My.MyProject.Forms.MainForm.TimerDetector.Enabled)
    End Sub

End Class
