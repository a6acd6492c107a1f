Public Class MainForm

    'The name screenshots are saved under
    Public ReadOnly Property ScreenshotName As String
        Get
            Return txtScreenName.Text
        End Get
    End Property

End Class
