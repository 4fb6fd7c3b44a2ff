<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChannelFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChannelFrm))
        Me.ChannelPanel = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.BeatsCntCmbo = New System.Windows.Forms.ComboBox
        Me.ChannelPic = New System.Windows.Forms.PictureBox
        Me.DelPic = New System.Windows.Forms.PictureBox
        Me.PlayPic = New System.Windows.Forms.PictureBox
        Me.CurChnlPrptyPnl = New System.Windows.Forms.Panel
        Me.CurChnlPrptyPic = New System.Windows.Forms.PictureBox
        Me.ChnlLeftKbPic = New System.Windows.Forms.PictureBox
        Me.ChnlLeftPic = New System.Windows.Forms.PictureBox
        Me.ChnlPic = New System.Windows.Forms.PictureBox
        Me.DelChnlBtn = New WelvoFen.PictureButton
        Me.PlyChnlBtn = New WelvoFen.PictureButton
        Me.DelCurChnlBtn = New WelvoFen.PictureButton
        Me.PlyCurChnlBtn = New WelvoFen.PictureButton
        Me.PlayPtn = New WelvoFen.PictureButton
        Me.AddChnlBtn = New WelvoFen.PictureButton
        Me.ChannelPanel.SuspendLayout()
        CType(Me.ChannelPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlayPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CurChnlPrptyPnl.SuspendLayout()
        CType(Me.CurChnlPrptyPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChnlLeftKbPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChnlLeftPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChnlPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChannelPanel
        '
        Me.ChannelPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.ChannelPanel.BackgroundImage = CType(resources.GetObject("ChannelPanel.BackgroundImage"), System.Drawing.Image)
        Me.ChannelPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ChannelPanel.Controls.Add(Me.Label1)
        Me.ChannelPanel.Controls.Add(Me.BeatsCntCmbo)
        Me.ChannelPanel.Controls.Add(Me.PlayPtn)
        Me.ChannelPanel.Controls.Add(Me.ChannelPic)
        Me.ChannelPanel.Controls.Add(Me.AddChnlBtn)
        Me.ChannelPanel.Location = New System.Drawing.Point(28, 49)
        Me.ChannelPanel.Name = "ChannelPanel"
        Me.ChannelPanel.Size = New System.Drawing.Size(865, 400)
        Me.ChannelPanel.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(201, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 16)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "No Of Steps :"
        '
        'BeatsCntCmbo
        '
        Me.BeatsCntCmbo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BeatsCntCmbo.FormattingEnabled = True
        Me.BeatsCntCmbo.Items.AddRange(New Object() {"8", "16", "32", "64", "Others"})
        Me.BeatsCntCmbo.Location = New System.Drawing.Point(279, 10)
        Me.BeatsCntCmbo.Name = "BeatsCntCmbo"
        Me.BeatsCntCmbo.Size = New System.Drawing.Size(121, 21)
        Me.BeatsCntCmbo.TabIndex = 45
        '
        'ChannelPic
        '
        Me.ChannelPic.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.ChannelPic.Location = New System.Drawing.Point(3, 40)
        Me.ChannelPic.Name = "ChannelPic"
        Me.ChannelPic.Size = New System.Drawing.Size(859, 324)
        Me.ChannelPic.TabIndex = 2
        Me.ChannelPic.TabStop = False
        '
        'DelPic
        '
        Me.DelPic.Image = CType(resources.GetObject("DelPic.Image"), System.Drawing.Image)
        Me.DelPic.Location = New System.Drawing.Point(232, 16)
        Me.DelPic.Name = "DelPic"
        Me.DelPic.Size = New System.Drawing.Size(16, 16)
        Me.DelPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.DelPic.TabIndex = 60
        Me.DelPic.TabStop = False
        '
        'PlayPic
        '
        Me.PlayPic.Image = CType(resources.GetObject("PlayPic.Image"), System.Drawing.Image)
        Me.PlayPic.Location = New System.Drawing.Point(259, 16)
        Me.PlayPic.Name = "PlayPic"
        Me.PlayPic.Size = New System.Drawing.Size(16, 16)
        Me.PlayPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PlayPic.TabIndex = 61
        Me.PlayPic.TabStop = False
        '
        'CurChnlPrptyPnl
        '
        Me.CurChnlPrptyPnl.Controls.Add(Me.DelCurChnlBtn)
        Me.CurChnlPrptyPnl.Controls.Add(Me.PlyCurChnlBtn)
        Me.CurChnlPrptyPnl.Controls.Add(Me.CurChnlPrptyPic)
        Me.CurChnlPrptyPnl.Location = New System.Drawing.Point(33, 467)
        Me.CurChnlPrptyPnl.Name = "CurChnlPrptyPnl"
        Me.CurChnlPrptyPnl.Size = New System.Drawing.Size(200, 152)
        Me.CurChnlPrptyPnl.TabIndex = 63
        '
        'CurChnlPrptyPic
        '
        Me.CurChnlPrptyPic.Image = CType(resources.GetObject("CurChnlPrptyPic.Image"), System.Drawing.Image)
        Me.CurChnlPrptyPic.Location = New System.Drawing.Point(3, 4)
        Me.CurChnlPrptyPic.Name = "CurChnlPrptyPic"
        Me.CurChnlPrptyPic.Size = New System.Drawing.Size(194, 146)
        Me.CurChnlPrptyPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CurChnlPrptyPic.TabIndex = 64
        Me.CurChnlPrptyPic.TabStop = False
        '
        'ChnlLeftKbPic
        '
        Me.ChnlLeftKbPic.Image = CType(resources.GetObject("ChnlLeftKbPic.Image"), System.Drawing.Image)
        Me.ChnlLeftKbPic.Location = New System.Drawing.Point(360, 506)
        Me.ChnlLeftKbPic.Name = "ChnlLeftKbPic"
        Me.ChnlLeftKbPic.Size = New System.Drawing.Size(63, 30)
        Me.ChnlLeftKbPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ChnlLeftKbPic.TabIndex = 66
        Me.ChnlLeftKbPic.TabStop = False
        '
        'ChnlLeftPic
        '
        Me.ChnlLeftPic.Image = CType(resources.GetObject("ChnlLeftPic.Image"), System.Drawing.Image)
        Me.ChnlLeftPic.Location = New System.Drawing.Point(527, 524)
        Me.ChnlLeftPic.Name = "ChnlLeftPic"
        Me.ChnlLeftPic.Size = New System.Drawing.Size(231, 34)
        Me.ChnlLeftPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ChnlLeftPic.TabIndex = 67
        Me.ChnlLeftPic.TabStop = False
        '
        'ChnlPic
        '
        Me.ChnlPic.Image = CType(resources.GetObject("ChnlPic.Image"), System.Drawing.Image)
        Me.ChnlPic.Location = New System.Drawing.Point(527, 564)
        Me.ChnlPic.Name = "ChnlPic"
        Me.ChnlPic.Size = New System.Drawing.Size(231, 34)
        Me.ChnlPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ChnlPic.TabIndex = 67
        Me.ChnlPic.TabStop = False
        '
        'DelChnlBtn
        '
        Me.DelChnlBtn.BackColor = System.Drawing.Color.Transparent
        Me.DelChnlBtn.BackgroundImage = CType(resources.GetObject("DelChnlBtn.BackgroundImage"), System.Drawing.Image)
        Me.DelChnlBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DelChnlBtn.Location = New System.Drawing.Point(557, 16)
        Me.DelChnlBtn.Name = "DelChnlBtn"
        Me.DelChnlBtn.Size = New System.Drawing.Size(16, 16)
        Me.DelChnlBtn.TabIndex = 65
        Me.DelChnlBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.DelChnlBtn.UserButtonText = ""
        Me.DelChnlBtn.UserControlEnabled = True
        Me.DelChnlBtn.UserDisabledPicture = Nothing
        Me.DelChnlBtn.UserIsButtonPressed = False
        Me.DelChnlBtn.UserPictureMouseDown = CType(resources.GetObject("DelChnlBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.DelChnlBtn.UserPictureMouseOver = CType(resources.GetObject("DelChnlBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.DelChnlBtn.UserPictureNormal = CType(resources.GetObject("DelChnlBtn.UserPictureNormal"), System.Drawing.Image)
        Me.DelChnlBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.DelChnlBtn.UserTopPicture = Nothing
        '
        'PlyChnlBtn
        '
        Me.PlyChnlBtn.BackColor = System.Drawing.Color.Transparent
        Me.PlyChnlBtn.BackgroundImage = CType(resources.GetObject("PlyChnlBtn.BackgroundImage"), System.Drawing.Image)
        Me.PlyChnlBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PlyChnlBtn.Location = New System.Drawing.Point(536, 16)
        Me.PlyChnlBtn.Name = "PlyChnlBtn"
        Me.PlyChnlBtn.Size = New System.Drawing.Size(16, 16)
        Me.PlyChnlBtn.TabIndex = 64
        Me.PlyChnlBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.PlyChnlBtn.UserButtonText = ""
        Me.PlyChnlBtn.UserControlEnabled = True
        Me.PlyChnlBtn.UserDisabledPicture = Nothing
        Me.PlyChnlBtn.UserIsButtonPressed = False
        Me.PlyChnlBtn.UserPictureMouseDown = CType(resources.GetObject("PlyChnlBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.PlyChnlBtn.UserPictureMouseOver = CType(resources.GetObject("PlyChnlBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.PlyChnlBtn.UserPictureNormal = CType(resources.GetObject("PlyChnlBtn.UserPictureNormal"), System.Drawing.Image)
        Me.PlyChnlBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.PlyChnlBtn.UserTopPicture = Nothing
        '
        'DelCurChnlBtn
        '
        Me.DelCurChnlBtn.BackColor = System.Drawing.Color.Transparent
        Me.DelCurChnlBtn.BackgroundImage = CType(resources.GetObject("DelCurChnlBtn.BackgroundImage"), System.Drawing.Image)
        Me.DelCurChnlBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DelCurChnlBtn.Location = New System.Drawing.Point(157, 7)
        Me.DelCurChnlBtn.Name = "DelCurChnlBtn"
        Me.DelCurChnlBtn.Size = New System.Drawing.Size(16, 16)
        Me.DelCurChnlBtn.TabIndex = 63
        Me.DelCurChnlBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.DelCurChnlBtn.UserButtonText = ""
        Me.DelCurChnlBtn.UserControlEnabled = True
        Me.DelCurChnlBtn.UserDisabledPicture = Nothing
        Me.DelCurChnlBtn.UserIsButtonPressed = False
        Me.DelCurChnlBtn.UserPictureMouseDown = CType(resources.GetObject("DelCurChnlBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.DelCurChnlBtn.UserPictureMouseOver = CType(resources.GetObject("DelCurChnlBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.DelCurChnlBtn.UserPictureNormal = CType(resources.GetObject("DelCurChnlBtn.UserPictureNormal"), System.Drawing.Image)
        Me.DelCurChnlBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.DelCurChnlBtn.UserTopPicture = Nothing
        '
        'PlyCurChnlBtn
        '
        Me.PlyCurChnlBtn.BackColor = System.Drawing.Color.Transparent
        Me.PlyCurChnlBtn.BackgroundImage = CType(resources.GetObject("PlyCurChnlBtn.BackgroundImage"), System.Drawing.Image)
        Me.PlyCurChnlBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PlyCurChnlBtn.Location = New System.Drawing.Point(177, 7)
        Me.PlyCurChnlBtn.Name = "PlyCurChnlBtn"
        Me.PlyCurChnlBtn.Size = New System.Drawing.Size(16, 16)
        Me.PlyCurChnlBtn.TabIndex = 64
        Me.PlyCurChnlBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.PlyCurChnlBtn.UserButtonText = ""
        Me.PlyCurChnlBtn.UserControlEnabled = True
        Me.PlyCurChnlBtn.UserDisabledPicture = Nothing
        Me.PlyCurChnlBtn.UserIsButtonPressed = False
        Me.PlyCurChnlBtn.UserPictureMouseDown = CType(resources.GetObject("PlyCurChnlBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.PlyCurChnlBtn.UserPictureMouseOver = CType(resources.GetObject("PlyCurChnlBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.PlyCurChnlBtn.UserPictureNormal = CType(resources.GetObject("PlyCurChnlBtn.UserPictureNormal"), System.Drawing.Image)
        Me.PlyCurChnlBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.PlyCurChnlBtn.UserTopPicture = Nothing
        '
        'PlayPtn
        '
        Me.PlayPtn.BackColor = System.Drawing.Color.Transparent
        Me.PlayPtn.BackgroundImage = CType(resources.GetObject("PlayPtn.BackgroundImage"), System.Drawing.Image)
        Me.PlayPtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PlayPtn.Location = New System.Drawing.Point(53, 7)
        Me.PlayPtn.Name = "PlayPtn"
        Me.PlayPtn.Size = New System.Drawing.Size(32, 32)
        Me.PlayPtn.TabIndex = 3
        Me.PlayPtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.PlayPtn.UserButtonText = ""
        Me.PlayPtn.UserControlEnabled = True
        Me.PlayPtn.UserDisabledPicture = Nothing
        Me.PlayPtn.UserIsButtonPressed = False
        Me.PlayPtn.UserPictureMouseDown = CType(resources.GetObject("PlayPtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.PlayPtn.UserPictureMouseOver = CType(resources.GetObject("PlayPtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.PlayPtn.UserPictureNormal = CType(resources.GetObject("PlayPtn.UserPictureNormal"), System.Drawing.Image)
        Me.PlayPtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.PlayPtn.UserTopPicture = Nothing
        '
        'AddChnlBtn
        '
        Me.AddChnlBtn.BackColor = System.Drawing.Color.Transparent
        Me.AddChnlBtn.BackgroundImage = CType(resources.GetObject("AddChnlBtn.BackgroundImage"), System.Drawing.Image)
        Me.AddChnlBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AddChnlBtn.Location = New System.Drawing.Point(13, 5)
        Me.AddChnlBtn.Name = "AddChnlBtn"
        Me.AddChnlBtn.Size = New System.Drawing.Size(32, 32)
        Me.AddChnlBtn.TabIndex = 1
        Me.AddChnlBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.AddChnlBtn.UserButtonText = ""
        Me.AddChnlBtn.UserControlEnabled = True
        Me.AddChnlBtn.UserDisabledPicture = Nothing
        Me.AddChnlBtn.UserIsButtonPressed = False
        Me.AddChnlBtn.UserPictureMouseDown = CType(resources.GetObject("AddChnlBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.AddChnlBtn.UserPictureMouseOver = CType(resources.GetObject("AddChnlBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.AddChnlBtn.UserPictureNormal = CType(resources.GetObject("AddChnlBtn.UserPictureNormal"), System.Drawing.Image)
        Me.AddChnlBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.AddChnlBtn.UserTopPicture = Nothing
        '
        'ChannelFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(916, 632)
        Me.Controls.Add(Me.ChnlPic)
        Me.Controls.Add(Me.ChnlLeftPic)
        Me.Controls.Add(Me.ChnlLeftKbPic)
        Me.Controls.Add(Me.DelChnlBtn)
        Me.Controls.Add(Me.PlyChnlBtn)
        Me.Controls.Add(Me.CurChnlPrptyPnl)
        Me.Controls.Add(Me.PlayPic)
        Me.Controls.Add(Me.DelPic)
        Me.Controls.Add(Me.ChannelPanel)
        Me.Name = "ChannelFrm"
        Me.Text = "ChannelFrm"
        Me.ChannelPanel.ResumeLayout(False)
        Me.ChannelPanel.PerformLayout()
        CType(Me.ChannelPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlayPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CurChnlPrptyPnl.ResumeLayout(False)
        CType(Me.CurChnlPrptyPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChnlLeftKbPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChnlLeftPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChnlPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChannelPanel As System.Windows.Forms.Panel
    Friend WithEvents AddChnlBtn As WelvoFen.PictureButton
    Friend WithEvents ChannelPic As System.Windows.Forms.PictureBox
    Friend WithEvents PlayPtn As WelvoFen.PictureButton
    Friend WithEvents DelPic As System.Windows.Forms.PictureBox
    Friend WithEvents BeatsCntCmbo As System.Windows.Forms.ComboBox
    Friend WithEvents PlayPic As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CurChnlPrptyPnl As System.Windows.Forms.Panel
    Friend WithEvents CurChnlPrptyPic As System.Windows.Forms.PictureBox
    Friend WithEvents PlyCurChnlBtn As WelvoFen.PictureButton
    Friend WithEvents DelCurChnlBtn As WelvoFen.PictureButton
    Friend WithEvents PlyChnlBtn As WelvoFen.PictureButton
    Friend WithEvents DelChnlBtn As WelvoFen.PictureButton
    Friend WithEvents ChnlLeftKbPic As System.Windows.Forms.PictureBox
    Friend WithEvents ChnlLeftPic As System.Windows.Forms.PictureBox
    Friend WithEvents ChnlPic As System.Windows.Forms.PictureBox
End Class
