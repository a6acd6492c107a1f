''' <summary>
''' Drives the selection overlay by raising its mouse and key handlers through reflection, after
''' Capture has opened it over a frozen screen. The tests check which drags open the viewer and that
''' the viewer shows the dragged region scaled to fit the screen. They also check that Esc, W and
''' the Windows keys close the overlay and restart the detector, and that New and Cancel on the
''' viewer reopen the overlay or end the capture.
''' </summary>
Public Class SelectionTests

    ''' <summary>
    ''' Raises one press, one move and one release, enough for the overlay to see a complete drag.
    ''' </summary>
    Private Sub Drag(FromX As Integer, FromY As Integer, ToX As Integer, ToY As Integer)
        Dim Overlay As RectangleForm = My.MyProject.Forms.RectangleForm
        Raise(Overlay, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, FromX, FromY, 0))
        Raise(Overlay, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, ToX, ToY, 0))
        Raise(Overlay, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, ToX, ToY, 0))
    End Sub

    <Fact>
    Public Sub ADragRightAndDownShowsThatRegionInTheViewer()
        Assert.True(Capture(False))
        With My.MyProject.Forms
            ' A drag up and to the left, or one only a single pixel wide, must not open the
            ' viewer.
            Drag(300, 250, 100, 100)
            Drag(100, 100, 101, 101)
            Assert.False(.PrintScreenForm.Visible)

            Drag(100, 100, 300, 250)
            ' After a selection, reading the pen's Width throws an ArgumentException, as it does
            ' for a disposed GDI+ pen.
            Assert.Throws(Of ArgumentException)(Function() .RectangleForm.cropPen.Width)
            Assert.True(.PrintScreenForm.Visible)
            Assert.False(.RectangleForm.Visible)
            Assert.Equal(New Size(200, 150), .PrintScreenForm.Size)
            Dim Frozen As Bitmap = .RectangleForm.BackgroundImage, Region As Bitmap = .PrintScreenForm.pbMain.Image
            Assert.Equal(New Size(200, 150), Region.Size)
            For X = 0 To 199 Step 3
                ' Pixels are checked along a line of slope one half; for example, X = 198 compares
                ' region (198, 99) with frozen (298, 199).
                Assert.Equal(Frozen.GetPixel(100 + X, 100 + X \ 2), Region.GetPixel(X, X \ 2))
            Next

            'Wider than high on a wide screen, and larger than the screen less 200 pixels
            Dim Bounds As Rectangle = Screen.PrimaryScreen.Bounds
            ' The overlay hides after a selection, so it must be shown again for a second drag.
            .RectangleForm.Show()
            Drag(0, 0, Bounds.Width - 1, Bounds.Height / 2)
            Assert.InRange(.PrintScreenForm.Width, Bounds.Width - 201, Bounds.Width - 200)
            ' The height is scaled by the same ratio as the width. On a 1920x1080 screen the
            ' 1919x540 selection gives a width of 1720 and a height of 540 / 1919 * 1720, which
            ' rounds to 484.
            Assert.Equal(CInt(Bounds.Height / 2 / (Bounds.Width - 1) * (Bounds.Width - 200)), .PrintScreenForm.Height)
            .PrintScreenForm.Close()
            .MainForm.Close()
        End With
    End Sub

    <Fact>
    Public Sub EscWAndTheWindowsKeysCloseTheOverlayAndResumeTheDetector()
        ' Each key starts a fresh capture, because the previous key closed the overlay.
        For Each Key In {Keys.Escape, Keys.W, Keys.LWin, Keys.RWin}
            Assert.True(Capture(False))
            With My.MyProject.Forms
                Raise(.RectangleForm, "OnKeyDown", New KeyEventArgs(Key))
                Assert.False(.RectangleForm.Visible Or .PrintScreenForm.Visible)
                Assert.True(.MainForm.TimerDetector.Enabled)
            End With
        Next
        My.MyProject.Forms.MainForm.Close()
    End Sub

    <Fact>
    Public Sub NewSelectsAnotherRegionAndCancelClosesTheViewer()
        Assert.True(Capture(False))
        With My.MyProject.Forms
            Drag(100, 100, 300, 250)
            ' New hides the viewer and shows the overlay again over the same frozen screen.
            Raise(.PrintScreenForm.btnNew, "OnClick", EventArgs.Empty)
            Assert.True(.RectangleForm.Visible)
            Assert.False(.PrintScreenForm.Visible)

            Drag(50, 50, 90, 80)
            ' The second drag from (50, 50) to (90, 80) gives a 40 x 30 region.
            Assert.Equal(New Size(40, 30), .PrintScreenForm.pbMain.Image.Size)
            Raise(.PrintScreenForm.btnCancel, "OnClick", EventArgs.Empty)
            Assert.False(.PrintScreenForm.Visible)
            Assert.True(.MainForm.TimerDetector.Enabled)
            .MainForm.Close()
        End With
    End Sub

End Class
