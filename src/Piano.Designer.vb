<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Piano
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Piano))
        Me.PitchMapPnl = New System.Windows.Forms.Panel()
        Me.KeyBrdPnl = New System.Windows.Forms.Panel()
        Me.KeyBoardPic = New System.Windows.Forms.PictureBox()
        Me.DurationPic = New System.Windows.Forms.PictureBox()
        Me.DelPinPnl = New System.Windows.Forms.Panel()
        Me.BeatNumPic = New System.Windows.Forms.PictureBox()
        Me.PitchMapPic = New System.Windows.Forms.PictureBox()
        Me.Piano_White_14 = New System.Windows.Forms.PictureBox()
        Me.Piano_White_16 = New System.Windows.Forms.PictureBox()
        Me.Piano_White_8 = New System.Windows.Forms.PictureBox()
        Me.Piano_White_10 = New System.Windows.Forms.PictureBox()
        Me.Piano_Black = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WholeWhite = New System.Windows.Forms.PictureBox()
        Me.Piano_White_12 = New System.Windows.Forms.PictureBox()
        Me.PianoCtrlsPnl = New System.Windows.Forms.Panel()
        Me.DummyKeyBrdPic = New System.Windows.Forms.PictureBox()
        Me.DelPic = New System.Windows.Forms.PictureBox()
        Me.BeatPinedPicNormal = New System.Windows.Forms.PictureBox()
        Me.DelDwnPic = New System.Windows.Forms.PictureBox()
        Me.DelUpPic = New System.Windows.Forms.PictureBox()
        Me.BeatPinedPicDown = New System.Windows.Forms.PictureBox()
        Me.BeatPinedPicUp = New System.Windows.Forms.PictureBox()
        Me.BeatUnPinedPicNormal = New System.Windows.Forms.PictureBox()
        Me.BeatUnPinedPicDown = New System.Windows.Forms.PictureBox()
        Me.BeatUnPinedPicUp = New System.Windows.Forms.PictureBox()
        Me.DelPinPic = New System.Windows.Forms.PictureBox()
        Me.DrgLeftPic = New System.Windows.Forms.PictureBox()
        Me.DragRightPic = New System.Windows.Forms.PictureBox()
        Me.MidImg = New System.Windows.Forms.PictureBox()
        Me.DrgLftPinnedPic = New System.Windows.Forms.PictureBox()
        Me.PianoMapImage = New System.Windows.Forms.PictureBox()
        Me.BeatsNumImage = New System.Windows.Forms.PictureBox()
        Me.Piano_White_12_Opc = New System.Windows.Forms.PictureBox()
        Me.WholeWhite_Opc = New System.Windows.Forms.PictureBox()
        Me.Piano_Black_Opc = New System.Windows.Forms.PictureBox()
        Me.Piano_White_10_Opc = New System.Windows.Forms.PictureBox()
        Me.Piano_White_8_Opc = New System.Windows.Forms.PictureBox()
        Me.Piano_White_16_Opc = New System.Windows.Forms.PictureBox()
        Me.Piano_White_14_Opc = New System.Windows.Forms.PictureBox()
        Me.ScrlRight = New WelvoFen.PictureButton()
        Me.ScrlLft = New WelvoFen.PictureButton()
        Me.MovDwnBtn = New WelvoFen.PictureButton()
        Me.MovUpBtn = New WelvoFen.PictureButton()
        Me.PinBtn = New WelvoFen.PictureButton()
        Me.DelBtn = New WelvoFen.PictureButton()
        Me.PitchMapPnl.SuspendLayout()
        Me.KeyBrdPnl.SuspendLayout()
        CType(Me.KeyBoardPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DurationPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DelPinPnl.SuspendLayout()
        CType(Me.BeatNumPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PitchMapPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_Black, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WholeWhite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PianoCtrlsPnl.SuspendLayout()
        CType(Me.DummyKeyBrdPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeatPinedPicNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelDwnPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelUpPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeatPinedPicDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeatPinedPicUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeatUnPinedPicNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeatUnPinedPicDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeatUnPinedPicUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelPinPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrgLeftPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DragRightPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MidImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrgLftPinnedPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PianoMapImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeatsNumImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_12_Opc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WholeWhite_Opc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_Black_Opc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_10_Opc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_8_Opc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_16_Opc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Piano_White_14_Opc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PitchMapPnl
        '
        Me.PitchMapPnl.BackgroundImage = CType(resources.GetObject("PitchMapPnl.BackgroundImage"), System.Drawing.Image)
        Me.PitchMapPnl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PitchMapPnl.Controls.Add(Me.ScrlRight)
        Me.PitchMapPnl.Controls.Add(Me.ScrlLft)
        Me.PitchMapPnl.Controls.Add(Me.KeyBrdPnl)
        Me.PitchMapPnl.Controls.Add(Me.DurationPic)
        Me.PitchMapPnl.Controls.Add(Me.DelPinPnl)
        Me.PitchMapPnl.Controls.Add(Me.BeatNumPic)
        Me.PitchMapPnl.Controls.Add(Me.PitchMapPic)
        Me.PitchMapPnl.Location = New System.Drawing.Point(34, 32)
        Me.PitchMapPnl.Name = "PitchMapPnl"
        Me.PitchMapPnl.Size = New System.Drawing.Size(959, 364)
        Me.PitchMapPnl.TabIndex = 38
        '
        'KeyBrdPnl
        '
        Me.KeyBrdPnl.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.KeyBrdPnl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.KeyBrdPnl.Controls.Add(Me.MovDwnBtn)
        Me.KeyBrdPnl.Controls.Add(Me.MovUpBtn)
        Me.KeyBrdPnl.Controls.Add(Me.KeyBoardPic)
        Me.KeyBrdPnl.Location = New System.Drawing.Point(0, 2)
        Me.KeyBrdPnl.Name = "KeyBrdPnl"
        Me.KeyBrdPnl.Size = New System.Drawing.Size(72, 358)
        Me.KeyBrdPnl.TabIndex = 52
        '
        'KeyBoardPic
        '
        Me.KeyBoardPic.BackColor = System.Drawing.Color.Black
        Me.KeyBoardPic.Location = New System.Drawing.Point(3, 22)
        Me.KeyBoardPic.Name = "KeyBoardPic"
        Me.KeyBoardPic.Size = New System.Drawing.Size(64, 312)
        Me.KeyBoardPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.KeyBoardPic.TabIndex = 37
        Me.KeyBoardPic.TabStop = False
        '
        'DurationPic
        '
        Me.DurationPic.BackColor = System.Drawing.Color.OrangeRed
        Me.DurationPic.Image = CType(resources.GetObject("DurationPic.Image"), System.Drawing.Image)
        Me.DurationPic.Location = New System.Drawing.Point(109, 121)
        Me.DurationPic.Name = "DurationPic"
        Me.DurationPic.Size = New System.Drawing.Size(38, 8)
        Me.DurationPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.DurationPic.TabIndex = 57
        Me.DurationPic.TabStop = False
        Me.DurationPic.Visible = False
        '
        'DelPinPnl
        '
        Me.DelPinPnl.BackColor = System.Drawing.Color.Transparent
        Me.DelPinPnl.Controls.Add(Me.PinBtn)
        Me.DelPinPnl.Controls.Add(Me.DelBtn)
        Me.DelPinPnl.Location = New System.Drawing.Point(87, 72)
        Me.DelPinPnl.Name = "DelPinPnl"
        Me.DelPinPnl.Size = New System.Drawing.Size(41, 20)
        Me.DelPinPnl.TabIndex = 61
        Me.DelPinPnl.Visible = False
        '
        'BeatNumPic
        '
        Me.BeatNumPic.BackColor = System.Drawing.Color.PaleTurquoise
        Me.BeatNumPic.Location = New System.Drawing.Point(73, 2)
        Me.BeatNumPic.Name = "BeatNumPic"
        Me.BeatNumPic.Size = New System.Drawing.Size(866, 26)
        Me.BeatNumPic.TabIndex = 4
        Me.BeatNumPic.TabStop = False
        '
        'PitchMapPic
        '
        Me.PitchMapPic.BackColor = System.Drawing.Color.PaleTurquoise
        Me.PitchMapPic.Location = New System.Drawing.Point(73, 29)
        Me.PitchMapPic.Name = "PitchMapPic"
        Me.PitchMapPic.Size = New System.Drawing.Size(866, 314)
        Me.PitchMapPic.TabIndex = 4
        Me.PitchMapPic.TabStop = False
        '
        'Piano_White_14
        '
        Me.Piano_White_14.Image = CType(resources.GetObject("Piano_White_14.Image"), System.Drawing.Image)
        Me.Piano_White_14.Location = New System.Drawing.Point(337, 660)
        Me.Piano_White_14.Name = "Piano_White_14"
        Me.Piano_White_14.Size = New System.Drawing.Size(21, 14)
        Me.Piano_White_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_14.TabIndex = 45
        Me.Piano_White_14.TabStop = False
        '
        'Piano_White_16
        '
        Me.Piano_White_16.Image = CType(resources.GetObject("Piano_White_16.Image"), System.Drawing.Image)
        Me.Piano_White_16.Location = New System.Drawing.Point(310, 658)
        Me.Piano_White_16.Name = "Piano_White_16"
        Me.Piano_White_16.Size = New System.Drawing.Size(21, 16)
        Me.Piano_White_16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_16.TabIndex = 46
        Me.Piano_White_16.TabStop = False
        '
        'Piano_White_8
        '
        Me.Piano_White_8.Image = CType(resources.GetObject("Piano_White_8.Image"), System.Drawing.Image)
        Me.Piano_White_8.Location = New System.Drawing.Point(169, 666)
        Me.Piano_White_8.Name = "Piano_White_8"
        Me.Piano_White_8.Size = New System.Drawing.Size(43, 8)
        Me.Piano_White_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_8.TabIndex = 48
        Me.Piano_White_8.TabStop = False
        '
        'Piano_White_10
        '
        Me.Piano_White_10.Image = CType(resources.GetObject("Piano_White_10.Image"), System.Drawing.Image)
        Me.Piano_White_10.Location = New System.Drawing.Point(106, 664)
        Me.Piano_White_10.Name = "Piano_White_10"
        Me.Piano_White_10.Size = New System.Drawing.Size(43, 10)
        Me.Piano_White_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_10.TabIndex = 49
        Me.Piano_White_10.TabStop = False
        '
        'Piano_Black
        '
        Me.Piano_Black.Image = CType(resources.GetObject("Piano_Black.Image"), System.Drawing.Image)
        Me.Piano_Black.Location = New System.Drawing.Point(52, 668)
        Me.Piano_Black.Name = "Piano_Black"
        Me.Piano_Black.Size = New System.Drawing.Size(43, 8)
        Me.Piano_Black.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_Black.TabIndex = 50
        Me.Piano_Black.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(446, 661)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Label1"
        '
        'WholeWhite
        '
        Me.WholeWhite.Image = CType(resources.GetObject("WholeWhite.Image"), System.Drawing.Image)
        Me.WholeWhite.Location = New System.Drawing.Point(231, 660)
        Me.WholeWhite.Name = "WholeWhite"
        Me.WholeWhite.Size = New System.Drawing.Size(64, 14)
        Me.WholeWhite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.WholeWhite.TabIndex = 53
        Me.WholeWhite.TabStop = False
        '
        'Piano_White_12
        '
        Me.Piano_White_12.Image = CType(resources.GetObject("Piano_White_12.Image"), System.Drawing.Image)
        Me.Piano_White_12.Location = New System.Drawing.Point(3, 664)
        Me.Piano_White_12.Name = "Piano_White_12"
        Me.Piano_White_12.Size = New System.Drawing.Size(43, 12)
        Me.Piano_White_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_12.TabIndex = 54
        Me.Piano_White_12.TabStop = False
        '
        'PianoCtrlsPnl
        '
        Me.PianoCtrlsPnl.Controls.Add(Me.PitchMapPnl)
        Me.PianoCtrlsPnl.Location = New System.Drawing.Point(12, 51)
        Me.PianoCtrlsPnl.Name = "PianoCtrlsPnl"
        Me.PianoCtrlsPnl.Size = New System.Drawing.Size(1002, 411)
        Me.PianoCtrlsPnl.TabIndex = 55
        '
        'DummyKeyBrdPic
        '
        Me.DummyKeyBrdPic.Location = New System.Drawing.Point(1099, 118)
        Me.DummyKeyBrdPic.Name = "DummyKeyBrdPic"
        Me.DummyKeyBrdPic.Size = New System.Drawing.Size(38, 312)
        Me.DummyKeyBrdPic.TabIndex = 56
        Me.DummyKeyBrdPic.TabStop = False
        '
        'DelPic
        '
        Me.DelPic.Image = CType(resources.GetObject("DelPic.Image"), System.Drawing.Image)
        Me.DelPic.Location = New System.Drawing.Point(449, 525)
        Me.DelPic.Name = "DelPic"
        Me.DelPic.Size = New System.Drawing.Size(16, 16)
        Me.DelPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DelPic.TabIndex = 59
        Me.DelPic.TabStop = False
        '
        'BeatPinedPicNormal
        '
        Me.BeatPinedPicNormal.Image = CType(resources.GetObject("BeatPinedPicNormal.Image"), System.Drawing.Image)
        Me.BeatPinedPicNormal.Location = New System.Drawing.Point(450, 548)
        Me.BeatPinedPicNormal.Name = "BeatPinedPicNormal"
        Me.BeatPinedPicNormal.Size = New System.Drawing.Size(16, 16)
        Me.BeatPinedPicNormal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.BeatPinedPicNormal.TabIndex = 60
        Me.BeatPinedPicNormal.TabStop = False
        '
        'DelDwnPic
        '
        Me.DelDwnPic.Image = CType(resources.GetObject("DelDwnPic.Image"), System.Drawing.Image)
        Me.DelDwnPic.Location = New System.Drawing.Point(471, 525)
        Me.DelDwnPic.Name = "DelDwnPic"
        Me.DelDwnPic.Size = New System.Drawing.Size(16, 16)
        Me.DelDwnPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DelDwnPic.TabIndex = 61
        Me.DelDwnPic.TabStop = False
        '
        'DelUpPic
        '
        Me.DelUpPic.Image = CType(resources.GetObject("DelUpPic.Image"), System.Drawing.Image)
        Me.DelUpPic.Location = New System.Drawing.Point(493, 525)
        Me.DelUpPic.Name = "DelUpPic"
        Me.DelUpPic.Size = New System.Drawing.Size(16, 16)
        Me.DelUpPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DelUpPic.TabIndex = 62
        Me.DelUpPic.TabStop = False
        '
        'BeatPinedPicDown
        '
        Me.BeatPinedPicDown.Image = CType(resources.GetObject("BeatPinedPicDown.Image"), System.Drawing.Image)
        Me.BeatPinedPicDown.Location = New System.Drawing.Point(471, 547)
        Me.BeatPinedPicDown.Name = "BeatPinedPicDown"
        Me.BeatPinedPicDown.Size = New System.Drawing.Size(16, 16)
        Me.BeatPinedPicDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.BeatPinedPicDown.TabIndex = 63
        Me.BeatPinedPicDown.TabStop = False
        '
        'BeatPinedPicUp
        '
        Me.BeatPinedPicUp.Image = CType(resources.GetObject("BeatPinedPicUp.Image"), System.Drawing.Image)
        Me.BeatPinedPicUp.Location = New System.Drawing.Point(493, 547)
        Me.BeatPinedPicUp.Name = "BeatPinedPicUp"
        Me.BeatPinedPicUp.Size = New System.Drawing.Size(16, 16)
        Me.BeatPinedPicUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.BeatPinedPicUp.TabIndex = 64
        Me.BeatPinedPicUp.TabStop = False
        '
        'BeatUnPinedPicNormal
        '
        Me.BeatUnPinedPicNormal.Image = CType(resources.GetObject("BeatUnPinedPicNormal.Image"), System.Drawing.Image)
        Me.BeatUnPinedPicNormal.Location = New System.Drawing.Point(515, 547)
        Me.BeatUnPinedPicNormal.Name = "BeatUnPinedPicNormal"
        Me.BeatUnPinedPicNormal.Size = New System.Drawing.Size(16, 16)
        Me.BeatUnPinedPicNormal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.BeatUnPinedPicNormal.TabIndex = 65
        Me.BeatUnPinedPicNormal.TabStop = False
        '
        'BeatUnPinedPicDown
        '
        Me.BeatUnPinedPicDown.Image = CType(resources.GetObject("BeatUnPinedPicDown.Image"), System.Drawing.Image)
        Me.BeatUnPinedPicDown.Location = New System.Drawing.Point(537, 547)
        Me.BeatUnPinedPicDown.Name = "BeatUnPinedPicDown"
        Me.BeatUnPinedPicDown.Size = New System.Drawing.Size(16, 16)
        Me.BeatUnPinedPicDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.BeatUnPinedPicDown.TabIndex = 66
        Me.BeatUnPinedPicDown.TabStop = False
        '
        'BeatUnPinedPicUp
        '
        Me.BeatUnPinedPicUp.Image = CType(resources.GetObject("BeatUnPinedPicUp.Image"), System.Drawing.Image)
        Me.BeatUnPinedPicUp.Location = New System.Drawing.Point(559, 547)
        Me.BeatUnPinedPicUp.Name = "BeatUnPinedPicUp"
        Me.BeatUnPinedPicUp.Size = New System.Drawing.Size(16, 16)
        Me.BeatUnPinedPicUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.BeatUnPinedPicUp.TabIndex = 67
        Me.BeatUnPinedPicUp.TabStop = False
        '
        'DelPinPic
        '
        Me.DelPinPic.Location = New System.Drawing.Point(214, 496)
        Me.DelPinPic.Name = "DelPinPic"
        Me.DelPinPic.Size = New System.Drawing.Size(32, 16)
        Me.DelPinPic.TabIndex = 58
        Me.DelPinPic.TabStop = False
        '
        'DrgLeftPic
        '
        Me.DrgLeftPic.Image = CType(resources.GetObject("DrgLeftPic.Image"), System.Drawing.Image)
        Me.DrgLeftPic.Location = New System.Drawing.Point(449, 581)
        Me.DrgLeftPic.Name = "DrgLeftPic"
        Me.DrgLeftPic.Size = New System.Drawing.Size(8, 8)
        Me.DrgLeftPic.TabIndex = 68
        Me.DrgLeftPic.TabStop = False
        '
        'DragRightPic
        '
        Me.DragRightPic.Image = CType(resources.GetObject("DragRightPic.Image"), System.Drawing.Image)
        Me.DragRightPic.Location = New System.Drawing.Point(463, 581)
        Me.DragRightPic.Name = "DragRightPic"
        Me.DragRightPic.Size = New System.Drawing.Size(16, 8)
        Me.DragRightPic.TabIndex = 69
        Me.DragRightPic.TabStop = False
        '
        'MidImg
        '
        Me.MidImg.Image = CType(resources.GetObject("MidImg.Image"), System.Drawing.Image)
        Me.MidImg.Location = New System.Drawing.Point(493, 581)
        Me.MidImg.Name = "MidImg"
        Me.MidImg.Size = New System.Drawing.Size(38, 8)
        Me.MidImg.TabIndex = 70
        Me.MidImg.TabStop = False
        '
        'DrgLftPinnedPic
        '
        Me.DrgLftPinnedPic.Image = CType(resources.GetObject("DrgLftPinnedPic.Image"), System.Drawing.Image)
        Me.DrgLftPinnedPic.Location = New System.Drawing.Point(559, 581)
        Me.DrgLftPinnedPic.Name = "DrgLftPinnedPic"
        Me.DrgLftPinnedPic.Size = New System.Drawing.Size(8, 8)
        Me.DrgLftPinnedPic.TabIndex = 68
        Me.DrgLftPinnedPic.TabStop = False
        '
        'PianoMapImage
        '
        Me.PianoMapImage.Image = CType(resources.GetObject("PianoMapImage.Image"), System.Drawing.Image)
        Me.PianoMapImage.Location = New System.Drawing.Point(664, 525)
        Me.PianoMapImage.Name = "PianoMapImage"
        Me.PianoMapImage.Size = New System.Drawing.Size(100, 50)
        Me.PianoMapImage.TabIndex = 77
        Me.PianoMapImage.TabStop = False
        '
        'BeatsNumImage
        '
        Me.BeatsNumImage.Image = CType(resources.GetObject("BeatsNumImage.Image"), System.Drawing.Image)
        Me.BeatsNumImage.Location = New System.Drawing.Point(770, 525)
        Me.BeatsNumImage.Name = "BeatsNumImage"
        Me.BeatsNumImage.Size = New System.Drawing.Size(100, 50)
        Me.BeatsNumImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BeatsNumImage.TabIndex = 77
        Me.BeatsNumImage.TabStop = False
        '
        'Piano_White_12_Opc
        '
        Me.Piano_White_12_Opc.Image = CType(resources.GetObject("Piano_White_12_Opc.Image"), System.Drawing.Image)
        Me.Piano_White_12_Opc.Location = New System.Drawing.Point(3, 632)
        Me.Piano_White_12_Opc.Name = "Piano_White_12_Opc"
        Me.Piano_White_12_Opc.Size = New System.Drawing.Size(43, 12)
        Me.Piano_White_12_Opc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_12_Opc.TabIndex = 84
        Me.Piano_White_12_Opc.TabStop = False
        '
        'WholeWhite_Opc
        '
        Me.WholeWhite_Opc.Image = CType(resources.GetObject("WholeWhite_Opc.Image"), System.Drawing.Image)
        Me.WholeWhite_Opc.Location = New System.Drawing.Point(231, 628)
        Me.WholeWhite_Opc.Name = "WholeWhite_Opc"
        Me.WholeWhite_Opc.Size = New System.Drawing.Size(64, 14)
        Me.WholeWhite_Opc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.WholeWhite_Opc.TabIndex = 83
        Me.WholeWhite_Opc.TabStop = False
        '
        'Piano_Black_Opc
        '
        Me.Piano_Black_Opc.Image = CType(resources.GetObject("Piano_Black_Opc.Image"), System.Drawing.Image)
        Me.Piano_Black_Opc.Location = New System.Drawing.Point(52, 636)
        Me.Piano_Black_Opc.Name = "Piano_Black_Opc"
        Me.Piano_Black_Opc.Size = New System.Drawing.Size(43, 8)
        Me.Piano_Black_Opc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_Black_Opc.TabIndex = 82
        Me.Piano_Black_Opc.TabStop = False
        '
        'Piano_White_10_Opc
        '
        Me.Piano_White_10_Opc.Image = CType(resources.GetObject("Piano_White_10_Opc.Image"), System.Drawing.Image)
        Me.Piano_White_10_Opc.Location = New System.Drawing.Point(106, 632)
        Me.Piano_White_10_Opc.Name = "Piano_White_10_Opc"
        Me.Piano_White_10_Opc.Size = New System.Drawing.Size(43, 10)
        Me.Piano_White_10_Opc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_10_Opc.TabIndex = 81
        Me.Piano_White_10_Opc.TabStop = False
        '
        'Piano_White_8_Opc
        '
        Me.Piano_White_8_Opc.Image = CType(resources.GetObject("Piano_White_8_Opc.Image"), System.Drawing.Image)
        Me.Piano_White_8_Opc.Location = New System.Drawing.Point(169, 634)
        Me.Piano_White_8_Opc.Name = "Piano_White_8_Opc"
        Me.Piano_White_8_Opc.Size = New System.Drawing.Size(43, 8)
        Me.Piano_White_8_Opc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_8_Opc.TabIndex = 80
        Me.Piano_White_8_Opc.TabStop = False
        '
        'Piano_White_16_Opc
        '
        Me.Piano_White_16_Opc.Image = CType(resources.GetObject("Piano_White_16_Opc.Image"), System.Drawing.Image)
        Me.Piano_White_16_Opc.Location = New System.Drawing.Point(310, 626)
        Me.Piano_White_16_Opc.Name = "Piano_White_16_Opc"
        Me.Piano_White_16_Opc.Size = New System.Drawing.Size(21, 16)
        Me.Piano_White_16_Opc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_16_Opc.TabIndex = 79
        Me.Piano_White_16_Opc.TabStop = False
        '
        'Piano_White_14_Opc
        '
        Me.Piano_White_14_Opc.Image = CType(resources.GetObject("Piano_White_14_Opc.Image"), System.Drawing.Image)
        Me.Piano_White_14_Opc.Location = New System.Drawing.Point(337, 628)
        Me.Piano_White_14_Opc.Name = "Piano_White_14_Opc"
        Me.Piano_White_14_Opc.Size = New System.Drawing.Size(21, 14)
        Me.Piano_White_14_Opc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Piano_White_14_Opc.TabIndex = 78
        Me.Piano_White_14_Opc.TabStop = False
        '
        'ScrlRight
        '
        Me.ScrlRight.BackColor = System.Drawing.Color.Transparent
        Me.ScrlRight.BackgroundImage = CType(resources.GetObject("ScrlRight.BackgroundImage"), System.Drawing.Image)
        Me.ScrlRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ScrlRight.Location = New System.Drawing.Point(899, 345)
        Me.ScrlRight.Name = "ScrlRight"
        Me.ScrlRight.Size = New System.Drawing.Size(10, 14)
        Me.ScrlRight.TabIndex = 71
        Me.ScrlRight.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.ScrlRight.UserButtonText = ""
        Me.ScrlRight.UserControlEnabled = True
        Me.ScrlRight.UserDisabledPicture = Nothing
        Me.ScrlRight.UserIsButtonPressed = False
        Me.ScrlRight.UserPictureMouseDown = CType(resources.GetObject("ScrlRight.UserPictureMouseDown"), System.Drawing.Image)
        Me.ScrlRight.UserPictureMouseOver = CType(resources.GetObject("ScrlRight.UserPictureMouseOver"), System.Drawing.Image)
        Me.ScrlRight.UserPictureNormal = CType(resources.GetObject("ScrlRight.UserPictureNormal"), System.Drawing.Image)
        Me.ScrlRight.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.ScrlRight.UserTopPicture = Nothing
        Me.ScrlRight.Visible = False
        '
        'ScrlLft
        '
        Me.ScrlLft.BackColor = System.Drawing.Color.Transparent
        Me.ScrlLft.BackgroundImage = CType(resources.GetObject("ScrlLft.BackgroundImage"), System.Drawing.Image)
        Me.ScrlLft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ScrlLft.Location = New System.Drawing.Point(76, 342)
        Me.ScrlLft.Name = "ScrlLft"
        Me.ScrlLft.Size = New System.Drawing.Size(10, 14)
        Me.ScrlLft.TabIndex = 62
        Me.ScrlLft.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.ScrlLft.UserButtonText = ""
        Me.ScrlLft.UserControlEnabled = True
        Me.ScrlLft.UserDisabledPicture = Nothing
        Me.ScrlLft.UserIsButtonPressed = False
        Me.ScrlLft.UserPictureMouseDown = CType(resources.GetObject("ScrlLft.UserPictureMouseDown"), System.Drawing.Image)
        Me.ScrlLft.UserPictureMouseOver = CType(resources.GetObject("ScrlLft.UserPictureMouseOver"), System.Drawing.Image)
        Me.ScrlLft.UserPictureNormal = CType(resources.GetObject("ScrlLft.UserPictureNormal"), System.Drawing.Image)
        Me.ScrlLft.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.ScrlLft.UserTopPicture = Nothing
        Me.ScrlLft.Visible = False
        '
        'MovDwnBtn
        '
        Me.MovDwnBtn.BackColor = System.Drawing.Color.Transparent
        Me.MovDwnBtn.BackgroundImage = CType(resources.GetObject("MovDwnBtn.BackgroundImage"), System.Drawing.Image)
        Me.MovDwnBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MovDwnBtn.Location = New System.Drawing.Point(25, 339)
        Me.MovDwnBtn.Name = "MovDwnBtn"
        Me.MovDwnBtn.Size = New System.Drawing.Size(17, 14)
        Me.MovDwnBtn.TabIndex = 57
        Me.MovDwnBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.MovDwnBtn.UserButtonText = ""
        Me.MovDwnBtn.UserControlEnabled = True
        Me.MovDwnBtn.UserDisabledPicture = Nothing
        Me.MovDwnBtn.UserIsButtonPressed = False
        Me.MovDwnBtn.UserPictureMouseDown = CType(resources.GetObject("MovDwnBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.MovDwnBtn.UserPictureMouseOver = CType(resources.GetObject("MovDwnBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.MovDwnBtn.UserPictureNormal = CType(resources.GetObject("MovDwnBtn.UserPictureNormal"), System.Drawing.Image)
        Me.MovDwnBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.MovDwnBtn.UserTopPicture = Nothing
        '
        'MovUpBtn
        '
        Me.MovUpBtn.BackColor = System.Drawing.Color.Transparent
        Me.MovUpBtn.BackgroundImage = CType(resources.GetObject("MovUpBtn.BackgroundImage"), System.Drawing.Image)
        Me.MovUpBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MovUpBtn.Location = New System.Drawing.Point(26, 4)
        Me.MovUpBtn.Name = "MovUpBtn"
        Me.MovUpBtn.Size = New System.Drawing.Size(17, 14)
        Me.MovUpBtn.TabIndex = 56
        Me.MovUpBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.MovUpBtn.UserButtonText = ""
        Me.MovUpBtn.UserControlEnabled = True
        Me.MovUpBtn.UserDisabledPicture = Nothing
        Me.MovUpBtn.UserIsButtonPressed = False
        Me.MovUpBtn.UserPictureMouseDown = CType(resources.GetObject("MovUpBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.MovUpBtn.UserPictureMouseOver = CType(resources.GetObject("MovUpBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.MovUpBtn.UserPictureNormal = CType(resources.GetObject("MovUpBtn.UserPictureNormal"), System.Drawing.Image)
        Me.MovUpBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.MovUpBtn.UserTopPicture = Nothing
        '
        'PinBtn
        '
        Me.PinBtn.BackColor = System.Drawing.Color.Transparent
        Me.PinBtn.BackgroundImage = CType(resources.GetObject("PinBtn.BackgroundImage"), System.Drawing.Image)
        Me.PinBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PinBtn.Location = New System.Drawing.Point(22, 2)
        Me.PinBtn.Name = "PinBtn"
        Me.PinBtn.Size = New System.Drawing.Size(16, 16)
        Me.PinBtn.TabIndex = 63
        Me.PinBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.PinBtn.UserButtonText = ""
        Me.PinBtn.UserControlEnabled = True
        Me.PinBtn.UserDisabledPicture = Nothing
        Me.PinBtn.UserIsButtonPressed = False
        Me.PinBtn.UserPictureMouseDown = Nothing
        Me.PinBtn.UserPictureMouseOver = Nothing
        Me.PinBtn.UserPictureNormal = CType(resources.GetObject("PinBtn.UserPictureNormal"), System.Drawing.Image)
        Me.PinBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.None
        Me.PinBtn.UserTopPicture = Nothing
        '
        'DelBtn
        '
        Me.DelBtn.BackColor = System.Drawing.Color.Transparent
        Me.DelBtn.BackgroundImage = CType(resources.GetObject("DelBtn.BackgroundImage"), System.Drawing.Image)
        Me.DelBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DelBtn.Location = New System.Drawing.Point(3, 2)
        Me.DelBtn.Name = "DelBtn"
        Me.DelBtn.Size = New System.Drawing.Size(16, 16)
        Me.DelBtn.TabIndex = 62
        Me.DelBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.DelBtn.UserButtonText = ""
        Me.DelBtn.UserControlEnabled = True
        Me.DelBtn.UserDisabledPicture = Nothing
        Me.DelBtn.UserIsButtonPressed = False
        Me.DelBtn.UserPictureMouseDown = Nothing
        Me.DelBtn.UserPictureMouseOver = Nothing
        Me.DelBtn.UserPictureNormal = CType(resources.GetObject("DelBtn.UserPictureNormal"), System.Drawing.Image)
        Me.DelBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.None
        Me.DelBtn.UserTopPicture = Nothing
        '
        'Piano
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1197, 750)
        Me.Controls.Add(Me.Piano_White_12_Opc)
        Me.Controls.Add(Me.WholeWhite_Opc)
        Me.Controls.Add(Me.Piano_Black_Opc)
        Me.Controls.Add(Me.Piano_White_10_Opc)
        Me.Controls.Add(Me.Piano_White_8_Opc)
        Me.Controls.Add(Me.Piano_White_16_Opc)
        Me.Controls.Add(Me.Piano_White_14_Opc)
        Me.Controls.Add(Me.BeatsNumImage)
        Me.Controls.Add(Me.PianoMapImage)
        Me.Controls.Add(Me.MidImg)
        Me.Controls.Add(Me.DragRightPic)
        Me.Controls.Add(Me.DrgLftPinnedPic)
        Me.Controls.Add(Me.DrgLeftPic)
        Me.Controls.Add(Me.BeatUnPinedPicUp)
        Me.Controls.Add(Me.BeatUnPinedPicDown)
        Me.Controls.Add(Me.BeatUnPinedPicNormal)
        Me.Controls.Add(Me.BeatPinedPicUp)
        Me.Controls.Add(Me.BeatPinedPicDown)
        Me.Controls.Add(Me.DelUpPic)
        Me.Controls.Add(Me.DelDwnPic)
        Me.Controls.Add(Me.BeatPinedPicNormal)
        Me.Controls.Add(Me.DelPic)
        Me.Controls.Add(Me.DelPinPic)
        Me.Controls.Add(Me.DummyKeyBrdPic)
        Me.Controls.Add(Me.PianoCtrlsPnl)
        Me.Controls.Add(Me.Piano_White_12)
        Me.Controls.Add(Me.WholeWhite)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Piano_Black)
        Me.Controls.Add(Me.Piano_White_10)
        Me.Controls.Add(Me.Piano_White_8)
        Me.Controls.Add(Me.Piano_White_16)
        Me.Controls.Add(Me.Piano_White_14)
        Me.Name = "Piano"
        Me.Text = "Piano"
        Me.PitchMapPnl.ResumeLayout(False)
        Me.KeyBrdPnl.ResumeLayout(False)
        Me.KeyBrdPnl.PerformLayout()
        CType(Me.KeyBoardPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DurationPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DelPinPnl.ResumeLayout(False)
        CType(Me.BeatNumPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PitchMapPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_Black, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WholeWhite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PianoCtrlsPnl.ResumeLayout(False)
        CType(Me.DummyKeyBrdPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeatPinedPicNormal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelDwnPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelUpPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeatPinedPicDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeatPinedPicUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeatUnPinedPicNormal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeatUnPinedPicDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeatUnPinedPicUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelPinPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrgLeftPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DragRightPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MidImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrgLftPinnedPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PianoMapImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeatsNumImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_12_Opc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WholeWhite_Opc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_Black_Opc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_10_Opc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_8_Opc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_16_Opc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Piano_White_14_Opc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PitchMapPnl As System.Windows.Forms.Panel
    Friend WithEvents BeatNumPic As System.Windows.Forms.PictureBox
    Friend WithEvents PitchMapPic As System.Windows.Forms.PictureBox
    Friend WithEvents KeyBoardPic As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_White_14 As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_White_16 As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_White_8 As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_White_10 As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_Black As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents KeyBrdPnl As System.Windows.Forms.Panel
    Friend WithEvents WholeWhite As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_White_12 As System.Windows.Forms.PictureBox
    Friend WithEvents PianoCtrlsPnl As System.Windows.Forms.Panel
    Friend WithEvents DummyKeyBrdPic As System.Windows.Forms.PictureBox
    Friend WithEvents DurationPic As System.Windows.Forms.PictureBox
    Friend WithEvents DelPic As System.Windows.Forms.PictureBox
    Friend WithEvents BeatPinedPicNormal As System.Windows.Forms.PictureBox
    Friend WithEvents DelPinPnl As System.Windows.Forms.Panel
    Friend WithEvents DelBtn As WelvoFen.PictureButton
    Friend WithEvents PinBtn As WelvoFen.PictureButton
    Friend WithEvents DelDwnPic As System.Windows.Forms.PictureBox
    Friend WithEvents DelUpPic As System.Windows.Forms.PictureBox
    Friend WithEvents BeatPinedPicDown As System.Windows.Forms.PictureBox
    Friend WithEvents BeatPinedPicUp As System.Windows.Forms.PictureBox
    Friend WithEvents BeatUnPinedPicNormal As System.Windows.Forms.PictureBox
    Friend WithEvents BeatUnPinedPicDown As System.Windows.Forms.PictureBox
    Friend WithEvents BeatUnPinedPicUp As System.Windows.Forms.PictureBox
    Friend WithEvents DelPinPic As System.Windows.Forms.PictureBox
    Friend WithEvents DrgLeftPic As System.Windows.Forms.PictureBox
    Friend WithEvents DragRightPic As System.Windows.Forms.PictureBox
    Friend WithEvents MidImg As System.Windows.Forms.PictureBox
    Friend WithEvents ScrlRight As WelvoFen.PictureButton
    Friend WithEvents ScrlLft As WelvoFen.PictureButton
    Friend WithEvents DrgLftPinnedPic As System.Windows.Forms.PictureBox
    Friend WithEvents PianoMapImage As System.Windows.Forms.PictureBox
    Friend WithEvents BeatsNumImage As System.Windows.Forms.PictureBox
    Friend WithEvents MovUpBtn As WelvoFen.PictureButton
    Friend WithEvents MovDwnBtn As WelvoFen.PictureButton
    Friend WithEvents Piano_White_12_Opc As System.Windows.Forms.PictureBox
    Friend WithEvents WholeWhite_Opc As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_Black_Opc As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_White_10_Opc As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_White_8_Opc As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_White_16_Opc As System.Windows.Forms.PictureBox
    Friend WithEvents Piano_White_14_Opc As System.Windows.Forms.PictureBox
End Class
