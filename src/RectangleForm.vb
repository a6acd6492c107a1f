' Lets the user drag a rectangle over the form, outlining it in red while the button is held, then
' copies that screen area into a bitmap for PrintScreenForm.pbMain. MouseDown records StartLoc,
' MouseMove keeps Sizer updated, and MouseUp reads both, so the captured size is the one set by
' the last move. SetParametres then sizes PrintScreenForm to fit the screen, shows it and hides
' this form. Escape, W or either Windows key instead restarts MainForm.TimerDetector and closes
' both forms.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports System.Runtime.Serialization.Formatters.Binary.BinaryFormatter


Public Class RectangleForm

    Public cropPen As Pen
    Private Dragging As Integer
    Private StartLoc As Point
    ''' <summary>
    ''' Signed width and height from StartLoc to the pointer; dragging left or upward makes them
    ''' negative.
    ''' </summary>
    Private Sizer As Size

    Private Sub RectangleForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BringToFront()
        Me.Select()
    End Sub

    Private Sub RectangleForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            MainForm.TimerDetector.Start()
            PrintScreenForm.Close()
            Close()
        ElseIf e.KeyCode = Keys.W Then
            MainForm.TimerDetector.Start()
            PrintScreenForm.Close()
            Close()
        ElseIf e.KeyCode = Keys.LWin Then
            MainForm.TimerDetector.Start()
            PrintScreenForm.Close()
            Close()
        ElseIf e.KeyCode = Keys.RWin Then
            MainForm.TimerDetector.Start()
            PrintScreenForm.Close()
            Close()
        End If
    End Sub

    Private Sub RectangleForm_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        Dragging = -1
        StartLoc = e.Location
    End Sub

    Private Sub RectangleForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' The outline is drawn only while Dragging is -1, and MouseUp resets it to 0.
        If Dragging = -1 Then
            Sizer = New Size(e.X - StartLoc.X, e.Y - StartLoc.Y)
            Try
                ' Refresh repaints the form and erases the previous outline, which was drawn
                ' through CreateGraphics rather than in a Paint handler.
                Refresh()
                Dim g As Graphics = Me.CreateGraphics
                cropPen = New Pen(Brushes.Red, 0.5)
                cropPen.DashStyle = Drawing2D.DashStyle.Solid
                g.DrawRectangle(cropPen, StartLoc.X, StartLoc.Y, Sizer.Width, Sizer.Height)
                cropPen.Dispose()
                g.Dispose()
            Catch ex As Exception
                MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub RectangleForm_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        Dragging = 0
        If Not (BackgroundImage Is Nothing) Then
            ' A drag to the left or upward gives negative sizes, and a drag of one pixel or less
            ' fails this test, so in both cases nothing is captured.
            If Sizer.Width > 1 And Sizer.Height > 1 Then
                ' Repainting removes the red outline before the screen area is copied.
                Refresh()
                Dim bmp As New Bitmap(Sizer.Width, Sizer.Height)
                Dim ig As Graphics = Graphics.FromImage(bmp)
                ig.CopyFromScreen(StartLoc, New Point(0, 0), Sizer)
                ig.Dispose()
                PrintScreenForm.pbMain.Image = bmp
                SetParametres()
            End If
        End If
    End Sub

    Public Sub SetParametres()
        'Parametres

        Dim screenSize As Size = My.Computer.Screen.Bounds.Size
        Dim imageSize As Size = PrintScreenForm.pbMain.Image.Size

        'Image > Screen
        If imageSize.Width > screenSize.Width - 200 Or imageSize.Height > screenSize.Height - 200 Then
            If screenSize.Height > screenSize.Width Then
                Dim Width As Integer = Math.Min(screenSize.Width - 200, imageSize.Width / imageSize.Height * (screenSize.Height - 200))
                ' The branch is chosen by the screen's orientation; the size keeps the image's proportions within
                ' both margins. On 1920x1080 an image of 1900x1000 gives Height 880 and Width 1.9 * 880 = 1672.
                Dim Height As Integer = imageSize.Height / imageSize.Width * Width
                PrintScreenForm.Size = New Size(Width, Height)
            ElseIf screenSize.Height = screenSize.Width Then
                ' A square screen gets a fixed size, whatever the image's proportions.
                PrintScreenForm.Size = New Size(screenSize.Width - 200, screenSize.Height - 200)
            ElseIf screenSize.Height < screenSize.Width Then
                ' On 1920x1080 an image of 2000x500 gives Height min(880, 0.25 * 1720 = 430) = 430
                ' and then Width 4 * 430 = 1720.
                Dim Height As Integer = Math.Min(screenSize.Height - 200, imageSize.Height / imageSize.Width * (screenSize.Width - 200))
                Dim Width As Integer = imageSize.Width / imageSize.Height * Height
                PrintScreenForm.Size = New Size(Width, Height)
            End If
        Else
            PrintScreenForm.Size = imageSize
        End If

        PrintScreenForm.Show()
        Me.Hide()
    End Sub

End Class
