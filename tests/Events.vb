Module Events

    'Lets Windows Forms raise its events, as the program's message loop does, until Done or the seconds pass
    Function Pump(Done As Func(Of Boolean), Optional Seconds As Double = 5) As Boolean
        Dim Limit As Date = Now.AddSeconds(Seconds)
        Do Until Done() OrElse Now > Limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Done()
    End Function

    'Puts an image on the clipboard, as the Print Screen key does, with the main window open in that mode,
    'until the detector opens the overlay or the viewer
    Function Capture(FullScreen As Boolean) As Boolean
        With My.MyProject.Forms
            .MainForm.Show()
            .MainForm.radioFullScreen.Checked = FullScreen
            .MainForm.radioRectangle.Checked = Not FullScreen
            Clipboard.SetImage(New Bitmap(8, 8))
            Return Pump(Function() .RectangleForm.Visible Or .PrintScreenForm.Visible)
        End With
    End Function

    'Raises a control's event through its protected On method, as Windows Forms does for the mouse and keys
    Sub Raise(Target As Control, OnEvent As String, Args As EventArgs)
        Target.GetType().GetMethod(OnEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, {Args})
    End Sub

End Module
