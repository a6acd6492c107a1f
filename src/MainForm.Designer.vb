<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblDirectory = New System.Windows.Forms.Label()
        Me.txtDirectory = New System.Windows.Forms.TextBox()
        Me.lblScreenName = New System.Windows.Forms.Label()
        Me.txtScreenName = New System.Windows.Forms.TextBox()
        Me.grpFormat = New System.Windows.Forms.GroupBox()
        Me.radioPNG = New System.Windows.Forms.RadioButton()
        Me.radioJPG = New System.Windows.Forms.RadioButton()
        Me.lblQuality = New System.Windows.Forms.Label()
        Me.tbQuality = New System.Windows.Forms.TrackBar()
        Me.grpMode = New System.Windows.Forms.GroupBox()
        Me.radioRectangle = New System.Windows.Forms.RadioButton()
        Me.radioFullScreen = New System.Windows.Forms.RadioButton()
        Me.chkStartup = New System.Windows.Forms.CheckBox()
        Me.TimerDetector = New System.Windows.Forms.Timer(Me.components)
        Me.grpFormat.SuspendLayout()
        CType(Me.tbQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDirectory
        '
        Me.lblDirectory.AutoSize = True
        Me.lblDirectory.Location = New System.Drawing.Point(12, 15)
        Me.lblDirectory.Name = "lblDirectory"
        Me.lblDirectory.Text = "Folder:"
        '
        'txtDirectory
        '
        Me.txtDirectory.Location = New System.Drawing.Point(90, 12)
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.Size = New System.Drawing.Size(198, 20)
        Me.txtDirectory.TabIndex = 0
        '
        'lblScreenName
        '
        Me.lblScreenName.AutoSize = True
        Me.lblScreenName.Location = New System.Drawing.Point(12, 41)
        Me.lblScreenName.Name = "lblScreenName"
        Me.lblScreenName.Text = "Name:"
        '
        'txtScreenName
        '
        Me.txtScreenName.Location = New System.Drawing.Point(90, 38)
        Me.txtScreenName.Name = "txtScreenName"
        Me.txtScreenName.Size = New System.Drawing.Size(198, 20)
        Me.txtScreenName.TabIndex = 1
        '
        'grpFormat
        '
        Me.grpFormat.Controls.Add(Me.radioPNG)
        Me.grpFormat.Controls.Add(Me.radioJPG)
        Me.grpFormat.Location = New System.Drawing.Point(12, 64)
        Me.grpFormat.Name = "grpFormat"
        Me.grpFormat.Size = New System.Drawing.Size(276, 45)
        Me.grpFormat.TabIndex = 2
        Me.grpFormat.TabStop = False
        Me.grpFormat.Text = "Format"
        '
        'radioPNG
        '
        Me.radioPNG.AutoSize = True
        Me.radioPNG.Location = New System.Drawing.Point(6, 19)
        Me.radioPNG.Name = "radioPNG"
        Me.radioPNG.TabIndex = 0
        Me.radioPNG.Text = "PNG"
        '
        'radioJPG
        '
        Me.radioJPG.AutoSize = True
        Me.radioJPG.Location = New System.Drawing.Point(120, 19)
        Me.radioJPG.Name = "radioJPG"
        Me.radioJPG.TabIndex = 1
        Me.radioJPG.Text = "JPG"
        '
        'lblQuality
        '
        Me.lblQuality.AutoSize = True
        Me.lblQuality.Location = New System.Drawing.Point(12, 125)
        Me.lblQuality.Name = "lblQuality"
        Me.lblQuality.Text = "JPG quality:"
        '
        'tbQuality
        '
        Me.tbQuality.Location = New System.Drawing.Point(90, 115)
        Me.tbQuality.Maximum = 100
        Me.tbQuality.Name = "tbQuality"
        Me.tbQuality.Size = New System.Drawing.Size(198, 45)
        Me.tbQuality.TabIndex = 3
        Me.tbQuality.TickFrequency = 10
        '
        'grpMode
        '
        Me.grpMode.Controls.Add(Me.radioRectangle)
        Me.grpMode.Controls.Add(Me.radioFullScreen)
        Me.grpMode.Location = New System.Drawing.Point(12, 166)
        Me.grpMode.Name = "grpMode"
        Me.grpMode.Size = New System.Drawing.Size(276, 45)
        Me.grpMode.TabIndex = 4
        Me.grpMode.TabStop = False
        Me.grpMode.Text = "Capture mode"
        '
        'radioRectangle
        '
        Me.radioRectangle.AutoSize = True
        Me.radioRectangle.Location = New System.Drawing.Point(6, 19)
        Me.radioRectangle.Name = "radioRectangle"
        Me.radioRectangle.TabIndex = 0
        Me.radioRectangle.Text = "Rectangle"
        '
        'radioFullScreen
        '
        Me.radioFullScreen.AutoSize = True
        Me.radioFullScreen.Location = New System.Drawing.Point(120, 19)
        Me.radioFullScreen.Name = "radioFullScreen"
        Me.radioFullScreen.TabIndex = 1
        Me.radioFullScreen.Text = "Full screen"
        '
        'chkStartup
        '
        Me.chkStartup.AutoSize = True
        Me.chkStartup.Location = New System.Drawing.Point(12, 220)
        Me.chkStartup.Name = "chkStartup"
        Me.chkStartup.TabIndex = 5
        Me.chkStartup.Text = "Start with Windows"
        '
        'TimerDetector
        '
        Me.TimerDetector.Interval = 500
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 250)
        Me.Controls.Add(Me.lblDirectory)
        Me.Controls.Add(Me.txtDirectory)
        Me.Controls.Add(Me.lblScreenName)
        Me.Controls.Add(Me.txtScreenName)
        Me.Controls.Add(Me.grpFormat)
        Me.Controls.Add(Me.lblQuality)
        Me.Controls.Add(Me.tbQuality)
        Me.Controls.Add(Me.grpMode)
        Me.Controls.Add(Me.chkStartup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "Print Screen Pro"
        Me.grpFormat.ResumeLayout(False)
        Me.grpFormat.PerformLayout()
        CType(Me.tbQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMode.ResumeLayout(False)
        Me.grpMode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDirectory As System.Windows.Forms.Label
    Friend WithEvents txtDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lblScreenName As System.Windows.Forms.Label
    Friend WithEvents txtScreenName As System.Windows.Forms.TextBox
    Friend WithEvents grpFormat As System.Windows.Forms.GroupBox
    Friend WithEvents radioPNG As System.Windows.Forms.RadioButton
    Friend WithEvents radioJPG As System.Windows.Forms.RadioButton
    Friend WithEvents lblQuality As System.Windows.Forms.Label
    Friend WithEvents tbQuality As System.Windows.Forms.TrackBar
    Friend WithEvents grpMode As System.Windows.Forms.GroupBox
    Friend WithEvents radioRectangle As System.Windows.Forms.RadioButton
    Friend WithEvents radioFullScreen As System.Windows.Forms.RadioButton
    Friend WithEvents chkStartup As System.Windows.Forms.CheckBox
    Friend WithEvents TimerDetector As System.Windows.Forms.Timer
End Class
