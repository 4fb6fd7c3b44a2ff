<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm))
        Me.SaveProjectDlg = New System.Windows.Forms.SaveFileDialog
        Me.OpenProjectDlg = New System.Windows.Forms.OpenFileDialog
        Me.SongPnl = New System.Windows.Forms.Panel
        Me.SongPic = New System.Windows.Forms.PictureBox
        Me.ExportWav = New System.Windows.Forms.SaveFileDialog
        Me.TopPnl = New System.Windows.Forms.Panel
        Me.DisplayLbl = New System.Windows.Forms.Label
        Me.TopPic = New System.Windows.Forms.PictureBox
        Me.OutTrkLbl = New System.Windows.Forms.Label
        Me.MainToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.AboutBtn = New WelvoFen.PictureButton
        Me.SaveBtn = New WelvoFen.PictureButton
        Me.SngDurBtn = New WelvoFen.PictureButton
        Me.SavAsWavBtn = New WelvoFen.PictureButton
        Me.StopBtn = New WelvoFen.PictureButton
        Me.NewSngBtn = New WelvoFen.PictureButton
        Me.OpenBtn = New WelvoFen.PictureButton
        Me.PlySngBtn = New WelvoFen.PictureButton
        Me.SaveAsBtn = New WelvoFen.PictureButton
        Me.SongPnl.SuspendLayout()
        CType(Me.SongPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopPnl.SuspendLayout()
        CType(Me.TopPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SongPnl
        '
        Me.SongPnl.Controls.Add(Me.SongPic)
        Me.SongPnl.Location = New System.Drawing.Point(14, 157)
        Me.SongPnl.Name = "SongPnl"
        Me.SongPnl.Size = New System.Drawing.Size(200, 35)
        Me.SongPnl.TabIndex = 50
        '
        'SongPic
        '
        Me.SongPic.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.SongPic.Location = New System.Drawing.Point(14, 3)
        Me.SongPic.Name = "SongPic"
        Me.SongPic.Size = New System.Drawing.Size(100, 15)
        Me.SongPic.TabIndex = 51
        Me.SongPic.TabStop = False
        '
        'TopPnl
        '
        Me.TopPnl.Controls.Add(Me.AboutBtn)
        Me.TopPnl.Controls.Add(Me.SaveBtn)
        Me.TopPnl.Controls.Add(Me.DisplayLbl)
        Me.TopPnl.Controls.Add(Me.SngDurBtn)
        Me.TopPnl.Controls.Add(Me.SavAsWavBtn)
        Me.TopPnl.Controls.Add(Me.StopBtn)
        Me.TopPnl.Controls.Add(Me.NewSngBtn)
        Me.TopPnl.Controls.Add(Me.OpenBtn)
        Me.TopPnl.Controls.Add(Me.PlySngBtn)
        Me.TopPnl.Controls.Add(Me.SaveAsBtn)
        Me.TopPnl.Controls.Add(Me.TopPic)
        Me.TopPnl.Location = New System.Drawing.Point(14, 20)
        Me.TopPnl.Name = "TopPnl"
        Me.TopPnl.Size = New System.Drawing.Size(946, 83)
        Me.TopPnl.TabIndex = 53
        '
        'DisplayLbl
        '
        Me.DisplayLbl.AutoSize = True
        Me.DisplayLbl.BackColor = System.Drawing.Color.Transparent
        Me.DisplayLbl.ForeColor = System.Drawing.Color.White
        Me.DisplayLbl.Location = New System.Drawing.Point(625, 7)
        Me.DisplayLbl.Name = "DisplayLbl"
        Me.DisplayLbl.Size = New System.Drawing.Size(66, 13)
        Me.DisplayLbl.TabIndex = 56
        Me.DisplayLbl.Text = "Display label"
        '
        'TopPic
        '
        Me.TopPic.Image = CType(resources.GetObject("TopPic.Image"), System.Drawing.Image)
        Me.TopPic.Location = New System.Drawing.Point(5, 0)
        Me.TopPic.Name = "TopPic"
        Me.TopPic.Size = New System.Drawing.Size(938, 77)
        Me.TopPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TopPic.TabIndex = 54
        Me.TopPic.TabStop = False
        '
        'OutTrkLbl
        '
        Me.OutTrkLbl.AutoSize = True
        Me.OutTrkLbl.BackColor = System.Drawing.Color.Transparent
        Me.OutTrkLbl.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutTrkLbl.ForeColor = System.Drawing.Color.White
        Me.OutTrkLbl.Location = New System.Drawing.Point(11, 123)
        Me.OutTrkLbl.Name = "OutTrkLbl"
        Me.OutTrkLbl.Size = New System.Drawing.Size(80, 16)
        Me.OutTrkLbl.TabIndex = 54
        Me.OutTrkLbl.Text = "Output Track:"
        '
        'AboutBtn
        '
        Me.AboutBtn.BackColor = System.Drawing.Color.Transparent
        Me.AboutBtn.BackgroundImage = CType(resources.GetObject("AboutBtn.BackgroundImage"), System.Drawing.Image)
        Me.AboutBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AboutBtn.Location = New System.Drawing.Point(417, 33)
        Me.AboutBtn.Name = "AboutBtn"
        Me.AboutBtn.Size = New System.Drawing.Size(32, 32)
        Me.AboutBtn.TabIndex = 58
        Me.AboutBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.AboutBtn.UserButtonText = ""
        Me.AboutBtn.UserControlEnabled = True
        Me.AboutBtn.UserDisabledPicture = Nothing
        Me.AboutBtn.UserIsButtonPressed = False
        Me.AboutBtn.UserPictureMouseDown = CType(resources.GetObject("AboutBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.AboutBtn.UserPictureMouseOver = CType(resources.GetObject("AboutBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.AboutBtn.UserPictureNormal = CType(resources.GetObject("AboutBtn.UserPictureNormal"), System.Drawing.Image)
        Me.AboutBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.None
        Me.AboutBtn.UserTopPicture = Nothing
        '
        'SaveBtn
        '
        Me.SaveBtn.BackColor = System.Drawing.Color.Transparent
        Me.SaveBtn.BackgroundImage = CType(resources.GetObject("SaveBtn.BackgroundImage"), System.Drawing.Image)
        Me.SaveBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SaveBtn.Location = New System.Drawing.Point(153, 32)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(32, 32)
        Me.SaveBtn.TabIndex = 57
        Me.SaveBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.SaveBtn.UserButtonText = ""
        Me.SaveBtn.UserControlEnabled = True
        Me.SaveBtn.UserDisabledPicture = Nothing
        Me.SaveBtn.UserIsButtonPressed = False
        Me.SaveBtn.UserPictureMouseDown = CType(resources.GetObject("SaveBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.SaveBtn.UserPictureMouseOver = CType(resources.GetObject("SaveBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.SaveBtn.UserPictureNormal = CType(resources.GetObject("SaveBtn.UserPictureNormal"), System.Drawing.Image)
        Me.SaveBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.None
        Me.SaveBtn.UserTopPicture = Nothing
        '
        'SngDurBtn
        '
        Me.SngDurBtn.BackColor = System.Drawing.Color.Transparent
        Me.SngDurBtn.BackgroundImage = CType(resources.GetObject("SngDurBtn.BackgroundImage"), System.Drawing.Image)
        Me.SngDurBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SngDurBtn.Location = New System.Drawing.Point(379, 33)
        Me.SngDurBtn.Name = "SngDurBtn"
        Me.SngDurBtn.Size = New System.Drawing.Size(32, 32)
        Me.SngDurBtn.TabIndex = 55
        Me.SngDurBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.SngDurBtn.UserButtonText = ""
        Me.SngDurBtn.UserControlEnabled = True
        Me.SngDurBtn.UserDisabledPicture = Nothing
        Me.SngDurBtn.UserIsButtonPressed = False
        Me.SngDurBtn.UserPictureMouseDown = CType(resources.GetObject("SngDurBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.SngDurBtn.UserPictureMouseOver = CType(resources.GetObject("SngDurBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.SngDurBtn.UserPictureNormal = CType(resources.GetObject("SngDurBtn.UserPictureNormal"), System.Drawing.Image)
        Me.SngDurBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.SngDurBtn.UserTopPicture = Nothing
        '
        'SavAsWavBtn
        '
        Me.SavAsWavBtn.BackColor = System.Drawing.Color.Transparent
        Me.SavAsWavBtn.BackgroundImage = CType(resources.GetObject("SavAsWavBtn.BackgroundImage"), System.Drawing.Image)
        Me.SavAsWavBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SavAsWavBtn.Location = New System.Drawing.Point(229, 33)
        Me.SavAsWavBtn.Name = "SavAsWavBtn"
        Me.SavAsWavBtn.Size = New System.Drawing.Size(32, 32)
        Me.SavAsWavBtn.TabIndex = 48
        Me.SavAsWavBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.SavAsWavBtn.UserButtonText = ""
        Me.SavAsWavBtn.UserControlEnabled = True
        Me.SavAsWavBtn.UserDisabledPicture = Nothing
        Me.SavAsWavBtn.UserIsButtonPressed = False
        Me.SavAsWavBtn.UserPictureMouseDown = CType(resources.GetObject("SavAsWavBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.SavAsWavBtn.UserPictureMouseOver = CType(resources.GetObject("SavAsWavBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.SavAsWavBtn.UserPictureNormal = CType(resources.GetObject("SavAsWavBtn.UserPictureNormal"), System.Drawing.Image)
        Me.SavAsWavBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.SavAsWavBtn.UserTopPicture = Nothing
        '
        'StopBtn
        '
        Me.StopBtn.BackColor = System.Drawing.Color.Transparent
        Me.StopBtn.BackgroundImage = CType(resources.GetObject("StopBtn.BackgroundImage"), System.Drawing.Image)
        Me.StopBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StopBtn.Location = New System.Drawing.Point(341, 32)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.Size = New System.Drawing.Size(32, 32)
        Me.StopBtn.TabIndex = 51
        Me.StopBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.StopBtn.UserButtonText = ""
        Me.StopBtn.UserControlEnabled = True
        Me.StopBtn.UserDisabledPicture = Nothing
        Me.StopBtn.UserIsButtonPressed = False
        Me.StopBtn.UserPictureMouseDown = CType(resources.GetObject("StopBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.StopBtn.UserPictureMouseOver = CType(resources.GetObject("StopBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.StopBtn.UserPictureNormal = CType(resources.GetObject("StopBtn.UserPictureNormal"), System.Drawing.Image)
        Me.StopBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.StopBtn.UserTopPicture = Nothing
        '
        'NewSngBtn
        '
        Me.NewSngBtn.BackColor = System.Drawing.Color.Transparent
        Me.NewSngBtn.BackgroundImage = CType(resources.GetObject("NewSngBtn.BackgroundImage"), System.Drawing.Image)
        Me.NewSngBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NewSngBtn.Location = New System.Drawing.Point(77, 33)
        Me.NewSngBtn.Name = "NewSngBtn"
        Me.NewSngBtn.Size = New System.Drawing.Size(32, 32)
        Me.NewSngBtn.TabIndex = 3
        Me.NewSngBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.NewSngBtn.UserButtonText = ""
        Me.NewSngBtn.UserControlEnabled = True
        Me.NewSngBtn.UserDisabledPicture = Nothing
        Me.NewSngBtn.UserIsButtonPressed = False
        Me.NewSngBtn.UserPictureMouseDown = CType(resources.GetObject("NewSngBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.NewSngBtn.UserPictureMouseOver = CType(resources.GetObject("NewSngBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.NewSngBtn.UserPictureNormal = CType(resources.GetObject("NewSngBtn.UserPictureNormal"), System.Drawing.Image)
        Me.NewSngBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.NewSngBtn.UserTopPicture = Nothing
        '
        'OpenBtn
        '
        Me.OpenBtn.BackColor = System.Drawing.Color.Transparent
        Me.OpenBtn.BackgroundImage = CType(resources.GetObject("OpenBtn.BackgroundImage"), System.Drawing.Image)
        Me.OpenBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OpenBtn.Location = New System.Drawing.Point(115, 33)
        Me.OpenBtn.Name = "OpenBtn"
        Me.OpenBtn.Size = New System.Drawing.Size(32, 32)
        Me.OpenBtn.TabIndex = 49
        Me.OpenBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.OpenBtn.UserButtonText = ""
        Me.OpenBtn.UserControlEnabled = True
        Me.OpenBtn.UserDisabledPicture = Nothing
        Me.OpenBtn.UserIsButtonPressed = False
        Me.OpenBtn.UserPictureMouseDown = CType(resources.GetObject("OpenBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.OpenBtn.UserPictureMouseOver = CType(resources.GetObject("OpenBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.OpenBtn.UserPictureNormal = CType(resources.GetObject("OpenBtn.UserPictureNormal"), System.Drawing.Image)
        Me.OpenBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.OpenBtn.UserTopPicture = Nothing
        '
        'PlySngBtn
        '
        Me.PlySngBtn.BackColor = System.Drawing.Color.Transparent
        Me.PlySngBtn.BackgroundImage = CType(resources.GetObject("PlySngBtn.BackgroundImage"), System.Drawing.Image)
        Me.PlySngBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PlySngBtn.Location = New System.Drawing.Point(302, 32)
        Me.PlySngBtn.Name = "PlySngBtn"
        Me.PlySngBtn.Size = New System.Drawing.Size(32, 32)
        Me.PlySngBtn.TabIndex = 4
        Me.PlySngBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.PlySngBtn.UserButtonText = ""
        Me.PlySngBtn.UserControlEnabled = True
        Me.PlySngBtn.UserDisabledPicture = Nothing
        Me.PlySngBtn.UserIsButtonPressed = False
        Me.PlySngBtn.UserPictureMouseDown = CType(resources.GetObject("PlySngBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.PlySngBtn.UserPictureMouseOver = CType(resources.GetObject("PlySngBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.PlySngBtn.UserPictureNormal = CType(resources.GetObject("PlySngBtn.UserPictureNormal"), System.Drawing.Image)
        Me.PlySngBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.PlySngBtn.UserTopPicture = Nothing
        '
        'SaveAsBtn
        '
        Me.SaveAsBtn.BackColor = System.Drawing.Color.Transparent
        Me.SaveAsBtn.BackgroundImage = CType(resources.GetObject("SaveAsBtn.BackgroundImage"), System.Drawing.Image)
        Me.SaveAsBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SaveAsBtn.Location = New System.Drawing.Point(191, 32)
        Me.SaveAsBtn.Name = "SaveAsBtn"
        Me.SaveAsBtn.Size = New System.Drawing.Size(32, 32)
        Me.SaveAsBtn.TabIndex = 48
        Me.SaveAsBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.SaveAsBtn.UserButtonText = ""
        Me.SaveAsBtn.UserControlEnabled = True
        Me.SaveAsBtn.UserDisabledPicture = Nothing
        Me.SaveAsBtn.UserIsButtonPressed = False
        Me.SaveAsBtn.UserPictureMouseDown = CType(resources.GetObject("SaveAsBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.SaveAsBtn.UserPictureMouseOver = CType(resources.GetObject("SaveAsBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.SaveAsBtn.UserPictureNormal = CType(resources.GetObject("SaveAsBtn.UserPictureNormal"), System.Drawing.Image)
        Me.SaveAsBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.SaveAsBtn.UserTopPicture = Nothing
        '
        'MainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(975, 756)
        Me.Controls.Add(Me.OutTrkLbl)
        Me.Controls.Add(Me.SongPnl)
        Me.Controls.Add(Me.TopPnl)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MainFrm"
        Me.Text = "IxbeLio BeatStudio Junior"
        Me.SongPnl.ResumeLayout(False)
        CType(Me.SongPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopPnl.ResumeLayout(False)
        Me.TopPnl.PerformLayout()
        CType(Me.TopPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NewSngBtn As WelvoFen.PictureButton
    Friend WithEvents PlySngBtn As WelvoFen.PictureButton
    Friend WithEvents SaveAsBtn As WelvoFen.PictureButton
    Friend WithEvents OpenBtn As WelvoFen.PictureButton
    Friend WithEvents SaveProjectDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenProjectDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SongPnl As System.Windows.Forms.Panel
    Friend WithEvents SongPic As System.Windows.Forms.PictureBox
    Friend WithEvents ExportWav As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StopBtn As WelvoFen.PictureButton
    Friend WithEvents TopPnl As System.Windows.Forms.Panel
    Friend WithEvents TopPic As System.Windows.Forms.PictureBox
    Friend WithEvents SngDurBtn As WelvoFen.PictureButton
    Friend WithEvents SavAsWavBtn As WelvoFen.PictureButton
    Friend WithEvents OutTrkLbl As System.Windows.Forms.Label
    Friend WithEvents MainToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DisplayLbl As System.Windows.Forms.Label
    Friend WithEvents SaveBtn As WelvoFen.PictureButton
    Friend WithEvents AboutBtn As WelvoFen.PictureButton

End Class
