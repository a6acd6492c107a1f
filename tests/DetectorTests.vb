''' <summary>
''' Drives MainForm's clipboard detector through real Windows Forms events, using Capture and Pump
''' to place an image and wait for a window to open. The tests check that nothing opens while the
''' clipboard holds no image, that the overlay covers the primary screen with a copy taken while the
''' main window was visible, and that full screen mode sends the whole screen to the viewer.
''' </summary>
Public Class DetectorTests

    <Fact>
    Public Sub OnlyAnImageOnTheClipboardOpensTheOverlayOverTheFrozenScreen()
        Clipboard.Clear()
        With My.MyProject.Forms
            .MainForm.Show()
            ' Done never returns True, so this only waits 1.5 seconds, letting several ticks pass
            ' with an empty clipboard.
            Pump(Function() False, 1.5)
            Assert.False(.RectangleForm.Visible Or .PrintScreenForm.Visible)
            Assert.True(.MainForm.TimerDetector.Enabled)

            Assert.True(Capture(False))
            Assert.True(.RectangleForm.Visible)
            Assert.False(.MainForm.TimerDetector.Enabled)
            Assert.False(Clipboard.ContainsImage())
            Assert.Equal(Screen.PrimaryScreen.Bounds, .RectangleForm.Bounds)
            Dim Corner As Point = .MainForm.PointToScreen(New Point(3, 3))
            ' The pixel at client point (3, 3) of the visible main window must show its back
            ' colour in the frozen bitmap, which proves the copy was taken at on-screen
            ' coordinates.
            Assert.Equal(.MainForm.BackColor.ToArgb(), CType(.RectangleForm.BackgroundImage, Bitmap).GetPixel(Corner.X, Corner.Y).ToArgb())
            .RectangleForm.Close()
            .MainForm.Close()
        End With
    End Sub

    <Fact>
    Public Sub InFullScreenModeAnImageOnTheClipboardOpensTheViewerWithTheWholeScreen()
        With My.MyProject.Forms
            Assert.True(Capture(True))
            Assert.True(.PrintScreenForm.Visible)
            Assert.Equal(Screen.PrimaryScreen.Bounds.Size, .PrintScreenForm.pbMain.Image.Size)
            ' The viewer opens 200 pixels shorter than the screen; for example, a 1080-pixel-high
            ' screen gives a 880-pixel-high viewer.
            Assert.Equal(Screen.PrimaryScreen.Bounds.Height - 200, .PrintScreenForm.Height)
            .PrintScreenForm.Close()
            .MainForm.Close()
        End With
    End Sub

End Class
