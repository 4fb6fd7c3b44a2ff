<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AudioEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AudioEditor))
        Me.AudioEditPnl = New System.Windows.Forms.Panel
        Me.WavDisplayPic = New System.Windows.Forms.PictureBox
        Me.AudioEditPic = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ZoomOutBtn = New PictureButton
        Me.ZoomInBtn = New PictureButton
        Me.VolDecBtn = New PictureButton
        Me.VolIncBtn = New PictureButton
        Me.StopBtn = New PictureButton
        Me.PlayAudioBtn = New PictureButton
        Me.AudioEditPnl.SuspendLayout()
        CType(Me.WavDisplayPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AudioEditPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AudioEditPnl
        '
        Me.AudioEditPnl.Controls.Add(Me.ZoomOutBtn)
        Me.AudioEditPnl.Controls.Add(Me.ZoomInBtn)
        Me.AudioEditPnl.Controls.Add(Me.VolDecBtn)
        Me.AudioEditPnl.Controls.Add(Me.VolIncBtn)
        Me.AudioEditPnl.Controls.Add(Me.StopBtn)
        Me.AudioEditPnl.Controls.Add(Me.PlayAudioBtn)
        Me.AudioEditPnl.Controls.Add(Me.WavDisplayPic)
        Me.AudioEditPnl.Controls.Add(Me.AudioEditPic)
        Me.AudioEditPnl.Location = New System.Drawing.Point(29, 43)
        Me.AudioEditPnl.Name = "AudioEditPnl"
        Me.AudioEditPnl.Size = New System.Drawing.Size(550, 240)
        Me.AudioEditPnl.TabIndex = 0
        '
        'WavDisplayPic
        '
        Me.WavDisplayPic.Location = New System.Drawing.Point(13, 64)
        Me.WavDisplayPic.Name = "WavDisplayPic"
        Me.WavDisplayPic.Size = New System.Drawing.Size(512, 155)
        Me.WavDisplayPic.TabIndex = 1
        Me.WavDisplayPic.TabStop = False
        '
        'AudioEditPic
        '
        Me.AudioEditPic.Image = CType(resources.GetObject("AudioEditPic.Image"), System.Drawing.Image)
        Me.AudioEditPic.Location = New System.Drawing.Point(0, 0)
        Me.AudioEditPic.Name = "AudioEditPic"
        Me.AudioEditPic.Size = New System.Drawing.Size(550, 240)
        Me.AudioEditPic.TabIndex = 0
        Me.AudioEditPic.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(79, 308)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(163, 97)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'ZoomOutBtn
        '
        Me.ZoomOutBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.ZoomOutBtn.BackgroundImage = CType(resources.GetObject("ZoomOutBtn.BackgroundImage"), System.Drawing.Image)
        Me.ZoomOutBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ZoomOutBtn.Location = New System.Drawing.Point(239, 20)
        Me.ZoomOutBtn.Name = "ZoomOutBtn"
        Me.ZoomOutBtn.Size = New System.Drawing.Size(34, 35)
        Me.ZoomOutBtn.TabIndex = 7
        Me.ZoomOutBtn.UserButtonPressType = PictureButton.ButtonPressType.NormalButton
        Me.ZoomOutBtn.UserButtonText = ""
        Me.ZoomOutBtn.UserControlEnabled = True
        Me.ZoomOutBtn.UserDisabledPicture = Nothing
        Me.ZoomOutBtn.UserIsButtonPressed = False
        Me.ZoomOutBtn.UserPictureMouseDown = CType(resources.GetObject("ZoomOutBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.ZoomOutBtn.UserPictureMouseOver = CType(resources.GetObject("ZoomOutBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.ZoomOutBtn.UserPictureNormal = CType(resources.GetObject("ZoomOutBtn.UserPictureNormal"), System.Drawing.Image)
        Me.ZoomOutBtn.UserPictureSizeMode = PictureButton.PictureStretchMode.StretchObject
        Me.ZoomOutBtn.UserTopPicture = Nothing
        '
        'ZoomInBtn
        '
        Me.ZoomInBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.ZoomInBtn.BackgroundImage = CType(resources.GetObject("ZoomInBtn.BackgroundImage"), System.Drawing.Image)
        Me.ZoomInBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ZoomInBtn.Location = New System.Drawing.Point(199, 20)
        Me.ZoomInBtn.Name = "ZoomInBtn"
        Me.ZoomInBtn.Size = New System.Drawing.Size(34, 35)
        Me.ZoomInBtn.TabIndex = 6
        Me.ZoomInBtn.UserButtonPressType = PictureButton.ButtonPressType.NormalButton
        Me.ZoomInBtn.UserButtonText = ""
        Me.ZoomInBtn.UserControlEnabled = True
        Me.ZoomInBtn.UserDisabledPicture = Nothing
        Me.ZoomInBtn.UserIsButtonPressed = False
        Me.ZoomInBtn.UserPictureMouseDown = CType(resources.GetObject("ZoomInBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.ZoomInBtn.UserPictureMouseOver = CType(resources.GetObject("ZoomInBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.ZoomInBtn.UserPictureNormal = CType(resources.GetObject("ZoomInBtn.UserPictureNormal"), System.Drawing.Image)
        Me.ZoomInBtn.UserPictureSizeMode = PictureButton.PictureStretchMode.StretchObject
        Me.ZoomInBtn.UserTopPicture = Nothing
        '
        'VolDecBtn
        '
        Me.VolDecBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.VolDecBtn.BackgroundImage = CType(resources.GetObject("VolDecBtn.BackgroundImage"), System.Drawing.Image)
        Me.VolDecBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VolDecBtn.Location = New System.Drawing.Point(144, 22)
        Me.VolDecBtn.Name = "VolDecBtn"
        Me.VolDecBtn.Size = New System.Drawing.Size(50, 28)
        Me.VolDecBtn.TabIndex = 5
        Me.VolDecBtn.UserButtonPressType = PictureButton.ButtonPressType.NormalButton
        Me.VolDecBtn.UserButtonText = ""
        Me.VolDecBtn.UserControlEnabled = True
        Me.VolDecBtn.UserDisabledPicture = Nothing
        Me.VolDecBtn.UserIsButtonPressed = False
        Me.VolDecBtn.UserPictureMouseDown = CType(resources.GetObject("VolDecBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.VolDecBtn.UserPictureMouseOver = CType(resources.GetObject("VolDecBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.VolDecBtn.UserPictureNormal = CType(resources.GetObject("VolDecBtn.UserPictureNormal"), System.Drawing.Image)
        Me.VolDecBtn.UserPictureSizeMode = PictureButton.PictureStretchMode.StretchObject
        Me.VolDecBtn.UserTopPicture = Nothing
        '
        'VolIncBtn
        '
        Me.VolIncBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.VolIncBtn.BackgroundImage = CType(resources.GetObject("VolIncBtn.BackgroundImage"), System.Drawing.Image)
        Me.VolIncBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VolIncBtn.Location = New System.Drawing.Point(88, 22)
        Me.VolIncBtn.Name = "VolIncBtn"
        Me.VolIncBtn.Size = New System.Drawing.Size(50, 28)
        Me.VolIncBtn.TabIndex = 4
        Me.VolIncBtn.UserButtonPressType = PictureButton.ButtonPressType.NormalButton
        Me.VolIncBtn.UserButtonText = ""
        Me.VolIncBtn.UserControlEnabled = True
        Me.VolIncBtn.UserDisabledPicture = Nothing
        Me.VolIncBtn.UserIsButtonPressed = False
        Me.VolIncBtn.UserPictureMouseDown = CType(resources.GetObject("VolIncBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.VolIncBtn.UserPictureMouseOver = CType(resources.GetObject("VolIncBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.VolIncBtn.UserPictureNormal = CType(resources.GetObject("VolIncBtn.UserPictureNormal"), System.Drawing.Image)
        Me.VolIncBtn.UserPictureSizeMode = PictureButton.PictureStretchMode.StretchObject
        Me.VolIncBtn.UserTopPicture = Nothing
        '
        'StopBtn
        '
        Me.StopBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.StopBtn.BackgroundImage = CType(resources.GetObject("StopBtn.BackgroundImage"), System.Drawing.Image)
        Me.StopBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StopBtn.Location = New System.Drawing.Point(51, 20)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.Size = New System.Drawing.Size(32, 32)
        Me.StopBtn.TabIndex = 3
        Me.StopBtn.UserButtonPressType = PictureButton.ButtonPressType.NormalButton
        Me.StopBtn.UserButtonText = ""
        Me.StopBtn.UserControlEnabled = True
        Me.StopBtn.UserDisabledPicture = Nothing
        Me.StopBtn.UserIsButtonPressed = False
        Me.StopBtn.UserPictureMouseDown = CType(resources.GetObject("StopBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.StopBtn.UserPictureMouseOver = CType(resources.GetObject("StopBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.StopBtn.UserPictureNormal = CType(resources.GetObject("StopBtn.UserPictureNormal"), System.Drawing.Image)
        Me.StopBtn.UserPictureSizeMode = PictureButton.PictureStretchMode.StretchObject
        Me.StopBtn.UserTopPicture = Nothing
        '
        'PlayAudioBtn
        '
        Me.PlayAudioBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.PlayAudioBtn.BackgroundImage = CType(resources.GetObject("PlayAudioBtn.BackgroundImage"), System.Drawing.Image)
        Me.PlayAudioBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PlayAudioBtn.Location = New System.Drawing.Point(13, 20)
        Me.PlayAudioBtn.Name = "PlayAudioBtn"
        Me.PlayAudioBtn.Size = New System.Drawing.Size(32, 32)
        Me.PlayAudioBtn.TabIndex = 2
        Me.PlayAudioBtn.UserButtonPressType = PictureButton.ButtonPressType.NormalButton
        Me.PlayAudioBtn.UserButtonText = ""
        Me.PlayAudioBtn.UserControlEnabled = True
        Me.PlayAudioBtn.UserDisabledPicture = Nothing
        Me.PlayAudioBtn.UserIsButtonPressed = False
        Me.PlayAudioBtn.UserPictureMouseDown = CType(resources.GetObject("PlayAudioBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.PlayAudioBtn.UserPictureMouseOver = CType(resources.GetObject("PlayAudioBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.PlayAudioBtn.UserPictureNormal = CType(resources.GetObject("PlayAudioBtn.UserPictureNormal"), System.Drawing.Image)
        Me.PlayAudioBtn.UserPictureSizeMode = PictureButton.PictureStretchMode.StretchObject
        Me.PlayAudioBtn.UserTopPicture = Nothing
        '
        'AudioEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(835, 504)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.AudioEditPnl)
        Me.Name = "AudioEditor"
        Me.Text = "AudioEditor"
        Me.AudioEditPnl.ResumeLayout(False)
        CType(Me.WavDisplayPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AudioEditPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AudioEditPnl As System.Windows.Forms.Panel
    Friend WithEvents AudioEditPic As System.Windows.Forms.PictureBox
    Friend WithEvents WavDisplayPic As System.Windows.Forms.PictureBox
    Friend WithEvents PlayAudioBtn As PictureButton
    Friend WithEvents StopBtn As PictureButton
    Friend WithEvents VolIncBtn As PictureButton
    Friend WithEvents VolDecBtn As PictureButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ZoomInBtn As PictureButton
    Friend WithEvents ZoomOutBtn As PictureButton
End Class
