<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstrumentChooser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstrumentChooser))
        Me.PopUpPnl = New System.Windows.Forms.Panel()
        Me.PopUpInstrPnl = New System.Windows.Forms.Panel()
        Me.PopUpInstrPic = New System.Windows.Forms.PictureBox()
        Me.SoundImg = New System.Windows.Forms.PictureBox()
        Me.InstrumentImg = New System.Windows.Forms.PictureBox()
        Me.CategoryImg = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.InstrumentChoosenPnl = New System.Windows.Forms.Panel()
        Me.InstrumentChoosenPic = New System.Windows.Forms.PictureBox()
        Me.CatgMiddlePic = New System.Windows.Forms.PictureBox()
        Me.InstrMiddlePic = New System.Windows.Forms.PictureBox()
        Me.CatgBottomPic = New System.Windows.Forms.PictureBox()
        Me.InstrBottomPic = New System.Windows.Forms.PictureBox()
        Me.CatgTopPic = New System.Windows.Forms.PictureBox()
        Me.InstrTopPic = New System.Windows.Forms.PictureBox()
        Me.ChsInstrTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SoundSelected = New System.Windows.Forms.PictureBox()
        Me.MovDwnBtn = New PictureButton()
        Me.MovUpBtn = New PictureButton()
        Me.PopUpPnl.SuspendLayout()
        Me.PopUpInstrPnl.SuspendLayout()
        CType(Me.PopUpInstrPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SoundImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InstrumentImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CategoryImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InstrumentChoosenPnl.SuspendLayout()
        CType(Me.InstrumentChoosenPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CatgMiddlePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InstrMiddlePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CatgBottomPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InstrBottomPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CatgTopPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InstrTopPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SoundSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PopUpPnl
        '
        Me.PopUpPnl.BackColor = System.Drawing.Color.Transparent
        Me.PopUpPnl.BackgroundImage = CType(resources.GetObject("PopUpPnl.BackgroundImage"), System.Drawing.Image)
        Me.PopUpPnl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PopUpPnl.Controls.Add(Me.MovDwnBtn)
        Me.PopUpPnl.Controls.Add(Me.MovUpBtn)
        Me.PopUpPnl.Controls.Add(Me.PopUpInstrPnl)
        Me.PopUpPnl.Location = New System.Drawing.Point(35, 22)
        Me.PopUpPnl.Name = "PopUpPnl"
        Me.PopUpPnl.Size = New System.Drawing.Size(233, 601)
        Me.PopUpPnl.TabIndex = 0
        Me.PopUpPnl.Visible = False
        '
        'PopUpInstrPnl
        '
        Me.PopUpInstrPnl.BackColor = System.Drawing.Color.Transparent
        Me.PopUpInstrPnl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PopUpInstrPnl.Controls.Add(Me.PopUpInstrPic)
        Me.PopUpInstrPnl.Location = New System.Drawing.Point(13, 47)
        Me.PopUpInstrPnl.Name = "PopUpInstrPnl"
        Me.PopUpInstrPnl.Size = New System.Drawing.Size(204, 510)
        Me.PopUpInstrPnl.TabIndex = 0
        '
        'PopUpInstrPic
        '
        Me.PopUpInstrPic.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.PopUpInstrPic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PopUpInstrPic.Location = New System.Drawing.Point(15, 6)
        Me.PopUpInstrPic.Name = "PopUpInstrPic"
        Me.PopUpInstrPic.Size = New System.Drawing.Size(175, 499)
        Me.PopUpInstrPic.TabIndex = 0
        Me.PopUpInstrPic.TabStop = False
        '
        'SoundImg
        '
        Me.SoundImg.Image = CType(resources.GetObject("SoundImg.Image"), System.Drawing.Image)
        Me.SoundImg.Location = New System.Drawing.Point(304, 284)
        Me.SoundImg.Name = "SoundImg"
        Me.SoundImg.Size = New System.Drawing.Size(160, 24)
        Me.SoundImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SoundImg.TabIndex = 68
        Me.SoundImg.TabStop = False
        Me.SoundImg.Visible = False
        '
        'InstrumentImg
        '
        Me.InstrumentImg.Image = CType(resources.GetObject("InstrumentImg.Image"), System.Drawing.Image)
        Me.InstrumentImg.Location = New System.Drawing.Point(304, 248)
        Me.InstrumentImg.Name = "InstrumentImg"
        Me.InstrumentImg.Size = New System.Drawing.Size(180, 24)
        Me.InstrumentImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InstrumentImg.TabIndex = 67
        Me.InstrumentImg.TabStop = False
        Me.InstrumentImg.Visible = False
        '
        'CategoryImg
        '
        Me.CategoryImg.Image = CType(resources.GetObject("CategoryImg.Image"), System.Drawing.Image)
        Me.CategoryImg.Location = New System.Drawing.Point(304, 212)
        Me.CategoryImg.Name = "CategoryImg"
        Me.CategoryImg.Size = New System.Drawing.Size(200, 24)
        Me.CategoryImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CategoryImg.TabIndex = 66
        Me.CategoryImg.TabStop = False
        Me.CategoryImg.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(581, 213)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 69
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'InstrumentChoosenPnl
        '
        Me.InstrumentChoosenPnl.Controls.Add(Me.InstrumentChoosenPic)
        Me.InstrumentChoosenPnl.Location = New System.Drawing.Point(301, 99)
        Me.InstrumentChoosenPnl.Name = "InstrumentChoosenPnl"
        Me.InstrumentChoosenPnl.Size = New System.Drawing.Size(200, 85)
        Me.InstrumentChoosenPnl.TabIndex = 70
        Me.InstrumentChoosenPnl.Visible = False
        '
        'InstrumentChoosenPic
        '
        Me.InstrumentChoosenPic.BackColor = System.Drawing.Color.Black
        Me.InstrumentChoosenPic.Location = New System.Drawing.Point(0, 0)
        Me.InstrumentChoosenPic.Name = "InstrumentChoosenPic"
        Me.InstrumentChoosenPic.Size = New System.Drawing.Size(198, 85)
        Me.InstrumentChoosenPic.TabIndex = 0
        Me.InstrumentChoosenPic.TabStop = False
        '
        'CatgMiddlePic
        '
        Me.CatgMiddlePic.Image = CType(resources.GetObject("CatgMiddlePic.Image"), System.Drawing.Image)
        Me.CatgMiddlePic.Location = New System.Drawing.Point(304, 319)
        Me.CatgMiddlePic.Name = "CatgMiddlePic"
        Me.CatgMiddlePic.Size = New System.Drawing.Size(200, 24)
        Me.CatgMiddlePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CatgMiddlePic.TabIndex = 71
        Me.CatgMiddlePic.TabStop = False
        '
        'InstrMiddlePic
        '
        Me.InstrMiddlePic.Image = CType(resources.GetObject("InstrMiddlePic.Image"), System.Drawing.Image)
        Me.InstrMiddlePic.Location = New System.Drawing.Point(304, 362)
        Me.InstrMiddlePic.Name = "InstrMiddlePic"
        Me.InstrMiddlePic.Size = New System.Drawing.Size(180, 24)
        Me.InstrMiddlePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InstrMiddlePic.TabIndex = 72
        Me.InstrMiddlePic.TabStop = False
        '
        'CatgBottomPic
        '
        Me.CatgBottomPic.Image = CType(resources.GetObject("CatgBottomPic.Image"), System.Drawing.Image)
        Me.CatgBottomPic.Location = New System.Drawing.Point(304, 394)
        Me.CatgBottomPic.Name = "CatgBottomPic"
        Me.CatgBottomPic.Size = New System.Drawing.Size(200, 10)
        Me.CatgBottomPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CatgBottomPic.TabIndex = 73
        Me.CatgBottomPic.TabStop = False
        '
        'InstrBottomPic
        '
        Me.InstrBottomPic.Image = CType(resources.GetObject("InstrBottomPic.Image"), System.Drawing.Image)
        Me.InstrBottomPic.Location = New System.Drawing.Point(304, 408)
        Me.InstrBottomPic.Name = "InstrBottomPic"
        Me.InstrBottomPic.Size = New System.Drawing.Size(180, 10)
        Me.InstrBottomPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InstrBottomPic.TabIndex = 74
        Me.InstrBottomPic.TabStop = False
        '
        'CatgTopPic
        '
        Me.CatgTopPic.Image = CType(resources.GetObject("CatgTopPic.Image"), System.Drawing.Image)
        Me.CatgTopPic.Location = New System.Drawing.Point(304, 422)
        Me.CatgTopPic.Name = "CatgTopPic"
        Me.CatgTopPic.Size = New System.Drawing.Size(200, 24)
        Me.CatgTopPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CatgTopPic.TabIndex = 75
        Me.CatgTopPic.TabStop = False
        '
        'InstrTopPic
        '
        Me.InstrTopPic.Image = CType(resources.GetObject("InstrTopPic.Image"), System.Drawing.Image)
        Me.InstrTopPic.Location = New System.Drawing.Point(304, 454)
        Me.InstrTopPic.Name = "InstrTopPic"
        Me.InstrTopPic.Size = New System.Drawing.Size(180, 24)
        Me.InstrTopPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InstrTopPic.TabIndex = 76
        Me.InstrTopPic.TabStop = False
        '
        'ChsInstrTimer
        '
        Me.ChsInstrTimer.Interval = 250
        '
        'SoundSelected
        '
        Me.SoundSelected.Image = CType(resources.GetObject("SoundSelected.Image"), System.Drawing.Image)
        Me.SoundSelected.Location = New System.Drawing.Point(470, 284)
        Me.SoundSelected.Name = "SoundSelected"
        Me.SoundSelected.Size = New System.Drawing.Size(160, 24)
        Me.SoundSelected.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SoundSelected.TabIndex = 68
        Me.SoundSelected.TabStop = False
        Me.SoundSelected.Visible = False
        '
        'MovDwnBtn
        '
        Me.MovDwnBtn.BackColor = System.Drawing.Color.Transparent
        Me.MovDwnBtn.BackgroundImage = CType(resources.GetObject("MovDwnBtn.BackgroundImage"), System.Drawing.Image)
        Me.MovDwnBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MovDwnBtn.Location = New System.Drawing.Point(78, 566)
        Me.MovDwnBtn.Name = "MovDwnBtn"
        Me.MovDwnBtn.Size = New System.Drawing.Size(65, 23)
        Me.MovDwnBtn.TabIndex = 2
        Me.MovDwnBtn.UserButtonPressType = PictureButton.ButtonPressType.NormalButton
        Me.MovDwnBtn.UserButtonText = ""
        Me.MovDwnBtn.UserControlEnabled = True
        Me.MovDwnBtn.UserDisabledPicture = CType(resources.GetObject("MovDwnBtn.UserDisabledPicture"), System.Drawing.Image)
        Me.MovDwnBtn.UserIsButtonPressed = False
        Me.MovDwnBtn.UserPictureMouseDown = CType(resources.GetObject("MovDwnBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.MovDwnBtn.UserPictureMouseOver = CType(resources.GetObject("MovDwnBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.MovDwnBtn.UserPictureNormal = CType(resources.GetObject("MovDwnBtn.UserPictureNormal"), System.Drawing.Image)
        Me.MovDwnBtn.UserPictureSizeMode = PictureButton.PictureStretchMode.StretchImage
        Me.MovDwnBtn.UserTopPicture = Nothing
        '
        'MovUpBtn
        '
        Me.MovUpBtn.BackColor = System.Drawing.Color.Transparent
        Me.MovUpBtn.BackgroundImage = CType(resources.GetObject("MovUpBtn.BackgroundImage"), System.Drawing.Image)
        Me.MovUpBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MovUpBtn.Location = New System.Drawing.Point(79, 7)
        Me.MovUpBtn.Name = "MovUpBtn"
        Me.MovUpBtn.Size = New System.Drawing.Size(65, 23)
        Me.MovUpBtn.TabIndex = 1
        Me.MovUpBtn.UserButtonPressType = PictureButton.ButtonPressType.NormalButton
        Me.MovUpBtn.UserButtonText = ""
        Me.MovUpBtn.UserControlEnabled = True
        Me.MovUpBtn.UserDisabledPicture = CType(resources.GetObject("MovUpBtn.UserDisabledPicture"), System.Drawing.Image)
        Me.MovUpBtn.UserIsButtonPressed = False
        Me.MovUpBtn.UserPictureMouseDown = CType(resources.GetObject("MovUpBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.MovUpBtn.UserPictureMouseOver = CType(resources.GetObject("MovUpBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.MovUpBtn.UserPictureNormal = CType(resources.GetObject("MovUpBtn.UserPictureNormal"), System.Drawing.Image)
        Me.MovUpBtn.UserPictureSizeMode = PictureButton.PictureStretchMode.StretchImage
        Me.MovUpBtn.UserTopPicture = Nothing
        '
        'InstrumentChooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 688)
        Me.Controls.Add(Me.InstrTopPic)
        Me.Controls.Add(Me.CatgTopPic)
        Me.Controls.Add(Me.InstrBottomPic)
        Me.Controls.Add(Me.CatgBottomPic)
        Me.Controls.Add(Me.InstrMiddlePic)
        Me.Controls.Add(Me.CatgMiddlePic)
        Me.Controls.Add(Me.InstrumentChoosenPnl)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.SoundSelected)
        Me.Controls.Add(Me.SoundImg)
        Me.Controls.Add(Me.InstrumentImg)
        Me.Controls.Add(Me.CategoryImg)
        Me.Controls.Add(Me.PopUpPnl)
        Me.Name = "InstrumentChooser"
        Me.Text = " "
        Me.PopUpPnl.ResumeLayout(False)
        Me.PopUpInstrPnl.ResumeLayout(False)
        CType(Me.PopUpInstrPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SoundImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InstrumentImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CategoryImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InstrumentChoosenPnl.ResumeLayout(False)
        CType(Me.InstrumentChoosenPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CatgMiddlePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InstrMiddlePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CatgBottomPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InstrBottomPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CatgTopPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InstrTopPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SoundSelected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PopUpPnl As System.Windows.Forms.Panel
    Friend WithEvents PopUpInstrPnl As System.Windows.Forms.Panel
    Friend WithEvents PopUpInstrPic As System.Windows.Forms.PictureBox
    Friend WithEvents SoundImg As System.Windows.Forms.PictureBox
    Friend WithEvents InstrumentImg As System.Windows.Forms.PictureBox
    Friend WithEvents CategoryImg As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents InstrumentChoosenPnl As System.Windows.Forms.Panel
    Friend WithEvents InstrumentChoosenPic As System.Windows.Forms.PictureBox
    Friend WithEvents CatgMiddlePic As System.Windows.Forms.PictureBox
    Friend WithEvents InstrMiddlePic As System.Windows.Forms.PictureBox
    Friend WithEvents CatgBottomPic As System.Windows.Forms.PictureBox
    Friend WithEvents InstrBottomPic As System.Windows.Forms.PictureBox
    Friend WithEvents CatgTopPic As System.Windows.Forms.PictureBox
    Friend WithEvents InstrTopPic As System.Windows.Forms.PictureBox
    Friend WithEvents MovUpBtn As PictureButton
    Friend WithEvents MovDwnBtn As PictureButton
    Friend WithEvents ChsInstrTimer As System.Windows.Forms.Timer
    Friend WithEvents SoundSelected As System.Windows.Forms.PictureBox
End Class
