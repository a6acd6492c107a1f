''' <summary>
''' Shows a captured image in pbMain and writes it to disk as PNG or JPEG, depending on which of
''' MainForm's radio buttons is checked. Saver builds the file path from MainForm's directory text,
''' ScreenshotName and Counter. If that file already exists, Changer increments Counter and calls
''' Saver again, so the number climbs until an unused name is found. After a save, or on Cancel,
''' MainForm.TimerDetector is restarted and the form closes. New opens RectangleForm and closes
''' without restarting the timer. JPEG output goes through SavePics, which uses MainForm.tbQuality
''' as the encoder quality.
''' </summary>
Public Class PrintScreenForm

    ''' <summary>
    ''' Kept for the life of the form instance and only ever increased, so the first name tried is
    ''' "Name (1)".
    ''' </summary>
    Dim Counter As Integer = 1    'screenshot counter


    Private Sub PrintScreenForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    'Buttons
    'New
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        RectangleForm.Show()
        Me.Close()

    End Sub

    'Cancel

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        MainForm.TimerDetector.Start()
        Me.Close()
    End Sub


    'Save
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call Saver()

    End Sub


    'Saving the files
    Public Sub Saver()

        If (MainForm.radioPNG.Checked = True) Then
            ' No separator is added, so directory "C:\Shots\" with name "Shot" and Counter 2 gives
            ' "C:\Shots\Shot (2).png".
            Dim ScreenshotPath As String = MainForm.txtDirectory.Text & MainForm.ScreenshotName & " (" & Counter & ")" & ".png"

            If (My.Computer.FileSystem.FileExists(ScreenshotPath)) Then
                Call Changer()
            Else
                'Now saving the image
                Me.pbMain.Image.Save(ScreenshotPath)
                MainForm.TimerDetector.Start()
                Close()
            End If

        ElseIf (MainForm.radioJPG.Checked = True) Then

            Dim ScreenshotPath As String = MainForm.txtDirectory.Text & MainForm.ScreenshotName & " (" & Counter & ")" & ".jpg"

            If (My.Computer.FileSystem.FileExists(ScreenshotPath)) Then
                Call Changer()

            Else
                SavePics(ScreenshotPath, Me.pbMain.Image, MainForm.tbQuality.Value)
                MainForm.TimerDetector.Start()
                Close()
            End If
        End If

    End Sub

    'This function is for the counter
    Public Sub Changer()
        ' Each existing file adds one nested Saver call, so a run of taken names means a deeper
        ' recursion.
        Counter = Counter + 1
        Saver()
    End Sub

    'For save the photo, JPG formats
    Sub SavePics(ByVal path As String, ByVal img As Image, ByVal quality As Long)
        ' Ensure that the image quality is between 0 and 100
        If (quality < 0 Or quality > 100) Then
            Throw New ArgumentOutOfRangeException("quality must be between 0 and 100.")
        End If

        ' Because quality is a Long, the Long overload of EncoderParameter is used.
        Dim qualityParam As New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, quality)
        Dim jpegCodec As System.Drawing.Imaging.ImageCodecInfo = GetEncoderInfo("image/jpeg")

        Dim encoderParams As New System.Drawing.Imaging.EncoderParameters(1)
        encoderParams.Param(0) = qualityParam

        img.Save(path, jpegCodec, encoderParams)
    End Sub

    'J.P.G Format
    Private Function GetEncoderInfo(ByVal mimeType As String) As Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders As Imaging.ImageCodecInfo()
        encoders = Imaging.ImageCodecInfo.GetImageEncoders
        For j = 0 To encoders.Length - 1
            ' The first encoder whose MIME type matches exactly is returned. Nothing is returned
            ' if none match.
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function

    'Make the control panel transparent
    Private Sub pbMain_LoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles pbMain.LoadCompleted
        Me.PanelControls.BackColor = Color.Transparent
        Me.PanelControls.Refresh()
    End Sub
End Class
