<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrackFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrackFrm))
        Me.TrackPnl = New System.Windows.Forms.Panel
        Me.PanSliderPic = New System.Windows.Forms.PictureBox
        Me.TrkPanPic = New System.Windows.Forms.PictureBox
        Me.VolLbl = New System.Windows.Forms.Label
        Me.VolSliderPic = New System.Windows.Forms.PictureBox
        Me.TrkAddLbl = New System.Windows.Forms.Label
        Me.TrkHScrlPic = New System.Windows.Forms.PictureBox
        Me.TrkVScrlPic = New System.Windows.Forms.PictureBox
        Me.TrkVolPic = New System.Windows.Forms.PictureBox
        Me.TrackPic = New System.Windows.Forms.PictureBox
        Me.PlayTrkPic = New System.Windows.Forms.PictureBox
        Me.DelTrkPic = New System.Windows.Forms.PictureBox
        Me.PtnBlkPic = New System.Windows.Forms.PictureBox
        Me.HScrlMidPic = New System.Windows.Forms.PictureBox
        Me.VScrlMidPic = New System.Windows.Forms.PictureBox
        Me.TrackImage = New System.Windows.Forms.PictureBox
        Me.TrackOutImage = New System.Windows.Forms.PictureBox
        Me.TrkPnlImage = New System.Windows.Forms.PictureBox
        Me.PtnBlkImage = New System.Windows.Forms.PictureBox
        Me.TrackCtrlImage = New System.Windows.Forms.PictureBox
        Me.TrackSelCtrlImage = New System.Windows.Forms.PictureBox
        Me.TrackSelImage = New System.Windows.Forms.PictureBox
        Me.VscrollBgImg = New System.Windows.Forms.PictureBox
        Me.HscrollBgImg = New System.Windows.Forms.PictureBox
        Me.VscrollMidImg = New System.Windows.Forms.PictureBox
        Me.HscrollMidImg = New System.Windows.Forms.PictureBox
        Me.VscrllMidLineImg = New System.Windows.Forms.PictureBox
        Me.HscrllMidLineImg = New System.Windows.Forms.PictureBox
        Me.PtnBlkMnu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FileOpenAddAudTrk = New System.Windows.Forms.OpenFileDialog
        Me.TrkOnNormal = New System.Windows.Forms.PictureBox
        Me.TrkOnUp = New System.Windows.Forms.PictureBox
        Me.TrkOnDwn = New System.Windows.Forms.PictureBox
        Me.TrkOffNormal = New System.Windows.Forms.PictureBox
        Me.TrkOffUp = New System.Windows.Forms.PictureBox
        Me.TrkOffDwn = New System.Windows.Forms.PictureBox
        Me.PtnBlkCpyHilit = New System.Windows.Forms.PictureBox
        Me.DelPtnBlkBtn = New WelvoFen.PictureButton
        Me.TrkOnOffBtn = New WelvoFen.PictureButton
        Me.AddAudTrk = New WelvoFen.PictureButton
        Me.TrkMoveUp = New WelvoFen.PictureButton
        Me.TrkMoveDown = New WelvoFen.PictureButton
        Me.TrkMovRght = New WelvoFen.PictureButton
        Me.TrkMovLft = New WelvoFen.PictureButton
        Me.DelTrkBtn = New WelvoFen.PictureButton
        Me.PlayTrkBtn = New WelvoFen.PictureButton
        Me.AddTrkBtn = New WelvoFen.PictureButton
        Me.AudioTrackImage = New System.Windows.Forms.PictureBox
        Me.TrackPnl.SuspendLayout()
        CType(Me.PanSliderPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkPanPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolSliderPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkHScrlPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkVScrlPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkVolPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlayTrkPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelTrkPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PtnBlkPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HScrlMidPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VScrlMidPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackOutImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkPnlImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PtnBlkImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackCtrlImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackSelCtrlImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackSelImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VscrollBgImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HscrollBgImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VscrollMidImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HscrollMidImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VscrllMidLineImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HscrllMidLineImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkOnNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkOnUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkOnDwn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkOffNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkOffUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkOffDwn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PtnBlkCpyHilit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AudioTrackImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TrackPnl
        '
        Me.TrackPnl.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.TrackPnl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TrackPnl.Controls.Add(Me.PanSliderPic)
        Me.TrackPnl.Controls.Add(Me.TrkPanPic)
        Me.TrackPnl.Controls.Add(Me.VolLbl)
        Me.TrackPnl.Controls.Add(Me.TrkOnOffBtn)
        Me.TrackPnl.Controls.Add(Me.AddAudTrk)
        Me.TrackPnl.Controls.Add(Me.VolSliderPic)
        Me.TrackPnl.Controls.Add(Me.TrkAddLbl)
        Me.TrackPnl.Controls.Add(Me.TrkHScrlPic)
        Me.TrackPnl.Controls.Add(Me.TrkVScrlPic)
        Me.TrackPnl.Controls.Add(Me.TrkMoveUp)
        Me.TrackPnl.Controls.Add(Me.TrkMoveDown)
        Me.TrackPnl.Controls.Add(Me.TrkMovRght)
        Me.TrackPnl.Controls.Add(Me.TrkMovLft)
        Me.TrackPnl.Controls.Add(Me.DelTrkBtn)
        Me.TrackPnl.Controls.Add(Me.PlayTrkBtn)
        Me.TrackPnl.Controls.Add(Me.AddTrkBtn)
        Me.TrackPnl.Controls.Add(Me.TrkVolPic)
        Me.TrackPnl.Controls.Add(Me.TrackPic)
        Me.TrackPnl.Location = New System.Drawing.Point(12, 25)
        Me.TrackPnl.Name = "TrackPnl"
        Me.TrackPnl.Size = New System.Drawing.Size(1014, 388)
        Me.TrackPnl.TabIndex = 0
        '
        'PanSliderPic
        '
        Me.PanSliderPic.Image = CType(resources.GetObject("PanSliderPic.Image"), System.Drawing.Image)
        Me.PanSliderPic.Location = New System.Drawing.Point(377, 144)
        Me.PanSliderPic.Name = "PanSliderPic"
        Me.PanSliderPic.Size = New System.Drawing.Size(10, 10)
        Me.PanSliderPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PanSliderPic.TabIndex = 85
        Me.PanSliderPic.TabStop = False
        Me.PanSliderPic.Visible = False
        '
        'TrkPanPic
        '
        Me.TrkPanPic.Image = CType(resources.GetObject("TrkPanPic.Image"), System.Drawing.Image)
        Me.TrkPanPic.Location = New System.Drawing.Point(316, 121)
        Me.TrkPanPic.Name = "TrkPanPic"
        Me.TrkPanPic.Size = New System.Drawing.Size(48, 10)
        Me.TrkPanPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TrkPanPic.TabIndex = 84
        Me.TrkPanPic.TabStop = False
        Me.TrkPanPic.Visible = False
        '
        'VolLbl
        '
        Me.VolLbl.AutoSize = True
        Me.VolLbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.VolLbl.ForeColor = System.Drawing.Color.White
        Me.VolLbl.Location = New System.Drawing.Point(320, 99)
        Me.VolLbl.Name = "VolLbl"
        Me.VolLbl.Size = New System.Drawing.Size(25, 13)
        Me.VolLbl.TabIndex = 83
        Me.VolLbl.Text = "100"
        Me.VolLbl.Visible = False
        '
        'VolSliderPic
        '
        Me.VolSliderPic.Image = CType(resources.GetObject("VolSliderPic.Image"), System.Drawing.Image)
        Me.VolSliderPic.Location = New System.Drawing.Point(315, 82)
        Me.VolSliderPic.Name = "VolSliderPic"
        Me.VolSliderPic.Size = New System.Drawing.Size(20, 10)
        Me.VolSliderPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VolSliderPic.TabIndex = 82
        Me.VolSliderPic.TabStop = False
        Me.VolSliderPic.Visible = False
        '
        'TrkAddLbl
        '
        Me.TrkAddLbl.AutoSize = True
        Me.TrkAddLbl.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrkAddLbl.ForeColor = System.Drawing.Color.White
        Me.TrkAddLbl.Location = New System.Drawing.Point(13, 18)
        Me.TrkAddLbl.Name = "TrkAddLbl"
        Me.TrkAddLbl.Size = New System.Drawing.Size(58, 16)
        Me.TrkAddLbl.TabIndex = 71
        Me.TrkAddLbl.Text = "Add Track"
        '
        'TrkHScrlPic
        '
        Me.TrkHScrlPic.Location = New System.Drawing.Point(10, 344)
        Me.TrkHScrlPic.Name = "TrkHScrlPic"
        Me.TrkHScrlPic.Size = New System.Drawing.Size(517, 22)
        Me.TrkHScrlPic.TabIndex = 70
        Me.TrkHScrlPic.TabStop = False
        '
        'TrkVScrlPic
        '
        Me.TrkVScrlPic.Location = New System.Drawing.Point(971, 47)
        Me.TrkVScrlPic.Name = "TrkVScrlPic"
        Me.TrkVScrlPic.Size = New System.Drawing.Size(20, 213)
        Me.TrkVScrlPic.TabIndex = 70
        Me.TrkVScrlPic.TabStop = False
        '
        'TrkVolPic
        '
        Me.TrkVolPic.Image = CType(resources.GetObject("TrkVolPic.Image"), System.Drawing.Image)
        Me.TrkVolPic.Location = New System.Drawing.Point(289, 76)
        Me.TrkVolPic.Name = "TrkVolPic"
        Me.TrkVolPic.Size = New System.Drawing.Size(20, 58)
        Me.TrkVolPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TrkVolPic.TabIndex = 81
        Me.TrkVolPic.TabStop = False
        Me.TrkVolPic.Visible = False
        '
        'TrackPic
        '
        Me.TrackPic.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(71, Byte), Integer))
        Me.TrackPic.Location = New System.Drawing.Point(10, 47)
        Me.TrackPic.Name = "TrackPic"
        Me.TrackPic.Size = New System.Drawing.Size(955, 296)
        Me.TrackPic.TabIndex = 1
        Me.TrackPic.TabStop = False
        '
        'PlayTrkPic
        '
        Me.PlayTrkPic.Image = CType(resources.GetObject("PlayTrkPic.Image"), System.Drawing.Image)
        Me.PlayTrkPic.Location = New System.Drawing.Point(175, 583)
        Me.PlayTrkPic.Name = "PlayTrkPic"
        Me.PlayTrkPic.Size = New System.Drawing.Size(18, 18)
        Me.PlayTrkPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PlayTrkPic.TabIndex = 63
        Me.PlayTrkPic.TabStop = False
        '
        'DelTrkPic
        '
        Me.DelTrkPic.Image = CType(resources.GetObject("DelTrkPic.Image"), System.Drawing.Image)
        Me.DelTrkPic.Location = New System.Drawing.Point(153, 583)
        Me.DelTrkPic.Name = "DelTrkPic"
        Me.DelTrkPic.Size = New System.Drawing.Size(16, 16)
        Me.DelTrkPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.DelTrkPic.TabIndex = 62
        Me.DelTrkPic.TabStop = False
        '
        'PtnBlkPic
        '
        Me.PtnBlkPic.Image = CType(resources.GetObject("PtnBlkPic.Image"), System.Drawing.Image)
        Me.PtnBlkPic.Location = New System.Drawing.Point(371, 581)
        Me.PtnBlkPic.Name = "PtnBlkPic"
        Me.PtnBlkPic.Size = New System.Drawing.Size(189, 61)
        Me.PtnBlkPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PtnBlkPic.TabIndex = 64
        Me.PtnBlkPic.TabStop = False
        '
        'HScrlMidPic
        '
        Me.HScrlMidPic.Location = New System.Drawing.Point(619, 588)
        Me.HScrlMidPic.Name = "HScrlMidPic"
        Me.HScrlMidPic.Size = New System.Drawing.Size(46, 10)
        Me.HScrlMidPic.TabIndex = 69
        Me.HScrlMidPic.TabStop = False
        '
        'VScrlMidPic
        '
        Me.VScrlMidPic.Location = New System.Drawing.Point(711, 599)
        Me.VScrlMidPic.Name = "VScrlMidPic"
        Me.VScrlMidPic.Size = New System.Drawing.Size(19, 42)
        Me.VScrlMidPic.TabIndex = 70
        Me.VScrlMidPic.TabStop = False
        '
        'TrackImage
        '
        Me.TrackImage.Image = CType(resources.GetObject("TrackImage.Image"), System.Drawing.Image)
        Me.TrackImage.Location = New System.Drawing.Point(3, 473)
        Me.TrackImage.Name = "TrackImage"
        Me.TrackImage.Size = New System.Drawing.Size(167, 50)
        Me.TrackImage.TabIndex = 71
        Me.TrackImage.TabStop = False
        '
        'TrackOutImage
        '
        Me.TrackOutImage.Image = CType(resources.GetObject("TrackOutImage.Image"), System.Drawing.Image)
        Me.TrackOutImage.Location = New System.Drawing.Point(175, 464)
        Me.TrackOutImage.Name = "TrackOutImage"
        Me.TrackOutImage.Size = New System.Drawing.Size(365, 82)
        Me.TrackOutImage.TabIndex = 72
        Me.TrackOutImage.TabStop = False
        '
        'TrkPnlImage
        '
        Me.TrkPnlImage.Image = CType(resources.GetObject("TrkPnlImage.Image"), System.Drawing.Image)
        Me.TrkPnlImage.Location = New System.Drawing.Point(546, 466)
        Me.TrkPnlImage.Name = "TrkPnlImage"
        Me.TrkPnlImage.Size = New System.Drawing.Size(100, 50)
        Me.TrkPnlImage.TabIndex = 73
        Me.TrkPnlImage.TabStop = False
        '
        'PtnBlkImage
        '
        Me.PtnBlkImage.Image = CType(resources.GetObject("PtnBlkImage.Image"), System.Drawing.Image)
        Me.PtnBlkImage.Location = New System.Drawing.Point(582, 522)
        Me.PtnBlkImage.Name = "PtnBlkImage"
        Me.PtnBlkImage.Size = New System.Drawing.Size(92, 50)
        Me.PtnBlkImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PtnBlkImage.TabIndex = 74
        Me.PtnBlkImage.TabStop = False
        '
        'TrackCtrlImage
        '
        Me.TrackCtrlImage.Image = CType(resources.GetObject("TrackCtrlImage.Image"), System.Drawing.Image)
        Me.TrackCtrlImage.Location = New System.Drawing.Point(701, 467)
        Me.TrackCtrlImage.Name = "TrackCtrlImage"
        Me.TrackCtrlImage.Size = New System.Drawing.Size(131, 79)
        Me.TrackCtrlImage.TabIndex = 75
        Me.TrackCtrlImage.TabStop = False
        '
        'TrackSelCtrlImage
        '
        Me.TrackSelCtrlImage.Image = CType(resources.GetObject("TrackSelCtrlImage.Image"), System.Drawing.Image)
        Me.TrackSelCtrlImage.Location = New System.Drawing.Point(851, 469)
        Me.TrackSelCtrlImage.Name = "TrackSelCtrlImage"
        Me.TrackSelCtrlImage.Size = New System.Drawing.Size(134, 77)
        Me.TrackSelCtrlImage.TabIndex = 76
        Me.TrackSelCtrlImage.TabStop = False
        '
        'TrackSelImage
        '
        Me.TrackSelImage.Image = CType(resources.GetObject("TrackSelImage.Image"), System.Drawing.Image)
        Me.TrackSelImage.Location = New System.Drawing.Point(3, 526)
        Me.TrackSelImage.Name = "TrackSelImage"
        Me.TrackSelImage.Size = New System.Drawing.Size(167, 50)
        Me.TrackSelImage.TabIndex = 77
        Me.TrackSelImage.TabStop = False
        '
        'VscrollBgImg
        '
        Me.VscrollBgImg.Image = CType(resources.GetObject("VscrollBgImg.Image"), System.Drawing.Image)
        Me.VscrollBgImg.Location = New System.Drawing.Point(823, 552)
        Me.VscrollBgImg.Name = "VscrollBgImg"
        Me.VscrollBgImg.Size = New System.Drawing.Size(35, 50)
        Me.VscrollBgImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VscrollBgImg.TabIndex = 78
        Me.VscrollBgImg.TabStop = False
        '
        'HscrollBgImg
        '
        Me.HscrollBgImg.Image = CType(resources.GetObject("HscrollBgImg.Image"), System.Drawing.Image)
        Me.HscrollBgImg.Location = New System.Drawing.Point(864, 574)
        Me.HscrollBgImg.Name = "HscrollBgImg"
        Me.HscrollBgImg.Size = New System.Drawing.Size(35, 28)
        Me.HscrollBgImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HscrollBgImg.TabIndex = 78
        Me.HscrollBgImg.TabStop = False
        '
        'VscrollMidImg
        '
        Me.VscrollMidImg.Image = CType(resources.GetObject("VscrollMidImg.Image"), System.Drawing.Image)
        Me.VscrollMidImg.Location = New System.Drawing.Point(909, 552)
        Me.VscrollMidImg.Name = "VscrollMidImg"
        Me.VscrollMidImg.Size = New System.Drawing.Size(35, 50)
        Me.VscrollMidImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VscrollMidImg.TabIndex = 78
        Me.VscrollMidImg.TabStop = False
        '
        'HscrollMidImg
        '
        Me.HscrollMidImg.Image = CType(resources.GetObject("HscrollMidImg.Image"), System.Drawing.Image)
        Me.HscrollMidImg.Location = New System.Drawing.Point(950, 574)
        Me.HscrollMidImg.Name = "HscrollMidImg"
        Me.HscrollMidImg.Size = New System.Drawing.Size(35, 28)
        Me.HscrollMidImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HscrollMidImg.TabIndex = 78
        Me.HscrollMidImg.TabStop = False
        '
        'VscrllMidLineImg
        '
        Me.VscrllMidLineImg.Image = CType(resources.GetObject("VscrllMidLineImg.Image"), System.Drawing.Image)
        Me.VscrllMidLineImg.Location = New System.Drawing.Point(823, 612)
        Me.VscrllMidLineImg.Name = "VscrllMidLineImg"
        Me.VscrllMidLineImg.Size = New System.Drawing.Size(16, 14)
        Me.VscrllMidLineImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.VscrllMidLineImg.TabIndex = 79
        Me.VscrllMidLineImg.TabStop = False
        '
        'HscrllMidLineImg
        '
        Me.HscrllMidLineImg.Image = CType(resources.GetObject("HscrllMidLineImg.Image"), System.Drawing.Image)
        Me.HscrllMidLineImg.Location = New System.Drawing.Point(842, 612)
        Me.HscrllMidLineImg.Name = "HscrllMidLineImg"
        Me.HscrllMidLineImg.Size = New System.Drawing.Size(14, 16)
        Me.HscrllMidLineImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.HscrllMidLineImg.TabIndex = 79
        Me.HscrllMidLineImg.TabStop = False
        '
        'PtnBlkMnu
        '
        Me.PtnBlkMnu.Name = "ContextMenuStrip1"
        Me.PtnBlkMnu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.PtnBlkMnu.Size = New System.Drawing.Size(61, 4)
        '
        'TrkOnNormal
        '
        Me.TrkOnNormal.Image = CType(resources.GetObject("TrkOnNormal.Image"), System.Drawing.Image)
        Me.TrkOnNormal.Location = New System.Drawing.Point(88, 605)
        Me.TrkOnNormal.Name = "TrkOnNormal"
        Me.TrkOnNormal.Size = New System.Drawing.Size(18, 18)
        Me.TrkOnNormal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.TrkOnNormal.TabIndex = 81
        Me.TrkOnNormal.TabStop = False
        '
        'TrkOnUp
        '
        Me.TrkOnUp.Image = CType(resources.GetObject("TrkOnUp.Image"), System.Drawing.Image)
        Me.TrkOnUp.Location = New System.Drawing.Point(113, 605)
        Me.TrkOnUp.Name = "TrkOnUp"
        Me.TrkOnUp.Size = New System.Drawing.Size(18, 18)
        Me.TrkOnUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.TrkOnUp.TabIndex = 81
        Me.TrkOnUp.TabStop = False
        '
        'TrkOnDwn
        '
        Me.TrkOnDwn.Image = CType(resources.GetObject("TrkOnDwn.Image"), System.Drawing.Image)
        Me.TrkOnDwn.Location = New System.Drawing.Point(138, 605)
        Me.TrkOnDwn.Name = "TrkOnDwn"
        Me.TrkOnDwn.Size = New System.Drawing.Size(18, 18)
        Me.TrkOnDwn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.TrkOnDwn.TabIndex = 81
        Me.TrkOnDwn.TabStop = False
        '
        'TrkOffNormal
        '
        Me.TrkOffNormal.Image = CType(resources.GetObject("TrkOffNormal.Image"), System.Drawing.Image)
        Me.TrkOffNormal.Location = New System.Drawing.Point(163, 606)
        Me.TrkOffNormal.Name = "TrkOffNormal"
        Me.TrkOffNormal.Size = New System.Drawing.Size(18, 18)
        Me.TrkOffNormal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.TrkOffNormal.TabIndex = 81
        Me.TrkOffNormal.TabStop = False
        '
        'TrkOffUp
        '
        Me.TrkOffUp.Image = CType(resources.GetObject("TrkOffUp.Image"), System.Drawing.Image)
        Me.TrkOffUp.Location = New System.Drawing.Point(188, 606)
        Me.TrkOffUp.Name = "TrkOffUp"
        Me.TrkOffUp.Size = New System.Drawing.Size(18, 18)
        Me.TrkOffUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.TrkOffUp.TabIndex = 81
        Me.TrkOffUp.TabStop = False
        '
        'TrkOffDwn
        '
        Me.TrkOffDwn.Image = CType(resources.GetObject("TrkOffDwn.Image"), System.Drawing.Image)
        Me.TrkOffDwn.Location = New System.Drawing.Point(213, 606)
        Me.TrkOffDwn.Name = "TrkOffDwn"
        Me.TrkOffDwn.Size = New System.Drawing.Size(18, 18)
        Me.TrkOffDwn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.TrkOffDwn.TabIndex = 81
        Me.TrkOffDwn.TabStop = False
        '
        'PtnBlkCpyHilit
        '
        Me.PtnBlkCpyHilit.Image = CType(resources.GetObject("PtnBlkCpyHilit.Image"), System.Drawing.Image)
        Me.PtnBlkCpyHilit.Location = New System.Drawing.Point(273, 563)
        Me.PtnBlkCpyHilit.Name = "PtnBlkCpyHilit"
        Me.PtnBlkCpyHilit.Size = New System.Drawing.Size(68, 57)
        Me.PtnBlkCpyHilit.TabIndex = 82
        Me.PtnBlkCpyHilit.TabStop = False
        '
        'DelPtnBlkBtn
        '
        Me.DelPtnBlkBtn.BackColor = System.Drawing.Color.Transparent
        Me.DelPtnBlkBtn.BackgroundImage = CType(resources.GetObject("DelPtnBlkBtn.BackgroundImage"), System.Drawing.Image)
        Me.DelPtnBlkBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DelPtnBlkBtn.Location = New System.Drawing.Point(541, 583)
        Me.DelPtnBlkBtn.Name = "DelPtnBlkBtn"
        Me.DelPtnBlkBtn.Size = New System.Drawing.Size(16, 16)
        Me.DelPtnBlkBtn.TabIndex = 68
        Me.DelPtnBlkBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.DelPtnBlkBtn.UserButtonText = ""
        Me.DelPtnBlkBtn.UserControlEnabled = True
        Me.DelPtnBlkBtn.UserDisabledPicture = Nothing
        Me.DelPtnBlkBtn.UserIsButtonPressed = False
        Me.DelPtnBlkBtn.UserPictureMouseDown = CType(resources.GetObject("DelPtnBlkBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.DelPtnBlkBtn.UserPictureMouseOver = CType(resources.GetObject("DelPtnBlkBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.DelPtnBlkBtn.UserPictureNormal = CType(resources.GetObject("DelPtnBlkBtn.UserPictureNormal"), System.Drawing.Image)
        Me.DelPtnBlkBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.DelPtnBlkBtn.UserTopPicture = Nothing
        '
        'TrkOnOffBtn
        '
        Me.TrkOnOffBtn.BackColor = System.Drawing.Color.Transparent
        Me.TrkOnOffBtn.BackgroundImage = CType(resources.GetObject("TrkOnOffBtn.BackgroundImage"), System.Drawing.Image)
        Me.TrkOnOffBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TrkOnOffBtn.Location = New System.Drawing.Point(267, 76)
        Me.TrkOnOffBtn.Name = "TrkOnOffBtn"
        Me.TrkOnOffBtn.Size = New System.Drawing.Size(18, 18)
        Me.TrkOnOffBtn.TabIndex = 73
        Me.TrkOnOffBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.TrkOnOffBtn.UserButtonText = ""
        Me.TrkOnOffBtn.UserControlEnabled = True
        Me.TrkOnOffBtn.UserDisabledPicture = Nothing
        Me.TrkOnOffBtn.UserIsButtonPressed = False
        Me.TrkOnOffBtn.UserPictureMouseDown = Nothing
        Me.TrkOnOffBtn.UserPictureMouseOver = Nothing
        Me.TrkOnOffBtn.UserPictureNormal = CType(resources.GetObject("TrkOnOffBtn.UserPictureNormal"), System.Drawing.Image)
        Me.TrkOnOffBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.TrkOnOffBtn.UserTopPicture = Nothing
        Me.TrkOnOffBtn.Visible = False
        '
        'AddAudTrk
        '
        Me.AddAudTrk.BackColor = System.Drawing.Color.Transparent
        Me.AddAudTrk.BackgroundImage = CType(resources.GetObject("AddAudTrk.BackgroundImage"), System.Drawing.Image)
        Me.AddAudTrk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AddAudTrk.ForeColor = System.Drawing.Color.White
        Me.AddAudTrk.Location = New System.Drawing.Point(120, 3)
        Me.AddAudTrk.Name = "AddAudTrk"
        Me.AddAudTrk.Size = New System.Drawing.Size(102, 27)
        Me.AddAudTrk.TabIndex = 72
        Me.AddAudTrk.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.AddAudTrk.UserButtonText = "Add Audio Track"
        Me.AddAudTrk.UserControlEnabled = True
        Me.AddAudTrk.UserDisabledPicture = Nothing
        Me.AddAudTrk.UserIsButtonPressed = False
        Me.AddAudTrk.UserPictureMouseDown = CType(resources.GetObject("AddAudTrk.UserPictureMouseDown"), System.Drawing.Image)
        Me.AddAudTrk.UserPictureMouseOver = CType(resources.GetObject("AddAudTrk.UserPictureMouseOver"), System.Drawing.Image)
        Me.AddAudTrk.UserPictureNormal = CType(resources.GetObject("AddAudTrk.UserPictureNormal"), System.Drawing.Image)
        Me.AddAudTrk.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.AddAudTrk.UserTopPicture = Nothing
        '
        'TrkMoveUp
        '
        Me.TrkMoveUp.BackColor = System.Drawing.Color.Transparent
        Me.TrkMoveUp.BackgroundImage = CType(resources.GetObject("TrkMoveUp.BackgroundImage"), System.Drawing.Image)
        Me.TrkMoveUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TrkMoveUp.Location = New System.Drawing.Point(534, 11)
        Me.TrkMoveUp.Name = "TrkMoveUp"
        Me.TrkMoveUp.Size = New System.Drawing.Size(20, 20)
        Me.TrkMoveUp.TabIndex = 69
        Me.TrkMoveUp.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.TrkMoveUp.UserButtonText = ""
        Me.TrkMoveUp.UserControlEnabled = True
        Me.TrkMoveUp.UserDisabledPicture = Nothing
        Me.TrkMoveUp.UserIsButtonPressed = False
        Me.TrkMoveUp.UserPictureMouseDown = CType(resources.GetObject("TrkMoveUp.UserPictureMouseDown"), System.Drawing.Image)
        Me.TrkMoveUp.UserPictureMouseOver = CType(resources.GetObject("TrkMoveUp.UserPictureMouseOver"), System.Drawing.Image)
        Me.TrkMoveUp.UserPictureNormal = CType(resources.GetObject("TrkMoveUp.UserPictureNormal"), System.Drawing.Image)
        Me.TrkMoveUp.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.TrkMoveUp.UserTopPicture = Nothing
        '
        'TrkMoveDown
        '
        Me.TrkMoveDown.BackColor = System.Drawing.Color.Transparent
        Me.TrkMoveDown.BackgroundImage = CType(resources.GetObject("TrkMoveDown.BackgroundImage"), System.Drawing.Image)
        Me.TrkMoveDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TrkMoveDown.Location = New System.Drawing.Point(471, 11)
        Me.TrkMoveDown.Name = "TrkMoveDown"
        Me.TrkMoveDown.Size = New System.Drawing.Size(20, 20)
        Me.TrkMoveDown.TabIndex = 69
        Me.TrkMoveDown.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.TrkMoveDown.UserButtonText = ""
        Me.TrkMoveDown.UserControlEnabled = True
        Me.TrkMoveDown.UserDisabledPicture = Nothing
        Me.TrkMoveDown.UserIsButtonPressed = False
        Me.TrkMoveDown.UserPictureMouseDown = CType(resources.GetObject("TrkMoveDown.UserPictureMouseDown"), System.Drawing.Image)
        Me.TrkMoveDown.UserPictureMouseOver = CType(resources.GetObject("TrkMoveDown.UserPictureMouseOver"), System.Drawing.Image)
        Me.TrkMoveDown.UserPictureNormal = CType(resources.GetObject("TrkMoveDown.UserPictureNormal"), System.Drawing.Image)
        Me.TrkMoveDown.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.TrkMoveDown.UserTopPicture = Nothing
        '
        'TrkMovRght
        '
        Me.TrkMovRght.BackColor = System.Drawing.Color.Transparent
        Me.TrkMovRght.BackgroundImage = CType(resources.GetObject("TrkMovRght.BackgroundImage"), System.Drawing.Image)
        Me.TrkMovRght.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TrkMovRght.Location = New System.Drawing.Point(392, 17)
        Me.TrkMovRght.Name = "TrkMovRght"
        Me.TrkMovRght.Size = New System.Drawing.Size(20, 20)
        Me.TrkMovRght.TabIndex = 69
        Me.TrkMovRght.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.TrkMovRght.UserButtonText = ""
        Me.TrkMovRght.UserControlEnabled = True
        Me.TrkMovRght.UserDisabledPicture = Nothing
        Me.TrkMovRght.UserIsButtonPressed = False
        Me.TrkMovRght.UserPictureMouseDown = CType(resources.GetObject("TrkMovRght.UserPictureMouseDown"), System.Drawing.Image)
        Me.TrkMovRght.UserPictureMouseOver = CType(resources.GetObject("TrkMovRght.UserPictureMouseOver"), System.Drawing.Image)
        Me.TrkMovRght.UserPictureNormal = CType(resources.GetObject("TrkMovRght.UserPictureNormal"), System.Drawing.Image)
        Me.TrkMovRght.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.TrkMovRght.UserTopPicture = Nothing
        '
        'TrkMovLft
        '
        Me.TrkMovLft.BackColor = System.Drawing.Color.Transparent
        Me.TrkMovLft.BackgroundImage = CType(resources.GetObject("TrkMovLft.BackgroundImage"), System.Drawing.Image)
        Me.TrkMovLft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TrkMovLft.Location = New System.Drawing.Point(333, 17)
        Me.TrkMovLft.Name = "TrkMovLft"
        Me.TrkMovLft.Size = New System.Drawing.Size(20, 20)
        Me.TrkMovLft.TabIndex = 68
        Me.TrkMovLft.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.TrkMovLft.UserButtonText = ""
        Me.TrkMovLft.UserControlEnabled = True
        Me.TrkMovLft.UserDisabledPicture = Nothing
        Me.TrkMovLft.UserIsButtonPressed = False
        Me.TrkMovLft.UserPictureMouseDown = CType(resources.GetObject("TrkMovLft.UserPictureMouseDown"), System.Drawing.Image)
        Me.TrkMovLft.UserPictureMouseOver = CType(resources.GetObject("TrkMovLft.UserPictureMouseOver"), System.Drawing.Image)
        Me.TrkMovLft.UserPictureNormal = CType(resources.GetObject("TrkMovLft.UserPictureNormal"), System.Drawing.Image)
        Me.TrkMovLft.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.TrkMovLft.UserTopPicture = Nothing
        '
        'DelTrkBtn
        '
        Me.DelTrkBtn.BackColor = System.Drawing.Color.Transparent
        Me.DelTrkBtn.BackgroundImage = CType(resources.GetObject("DelTrkBtn.BackgroundImage"), System.Drawing.Image)
        Me.DelTrkBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DelTrkBtn.Location = New System.Drawing.Point(245, 76)
        Me.DelTrkBtn.Name = "DelTrkBtn"
        Me.DelTrkBtn.Size = New System.Drawing.Size(16, 16)
        Me.DelTrkBtn.TabIndex = 67
        Me.DelTrkBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.DelTrkBtn.UserButtonText = ""
        Me.DelTrkBtn.UserControlEnabled = True
        Me.DelTrkBtn.UserDisabledPicture = Nothing
        Me.DelTrkBtn.UserIsButtonPressed = False
        Me.DelTrkBtn.UserPictureMouseDown = CType(resources.GetObject("DelTrkBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.DelTrkBtn.UserPictureMouseOver = CType(resources.GetObject("DelTrkBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.DelTrkBtn.UserPictureNormal = CType(resources.GetObject("DelTrkBtn.UserPictureNormal"), System.Drawing.Image)
        Me.DelTrkBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.DelTrkBtn.UserTopPicture = Nothing
        Me.DelTrkBtn.Visible = False
        '
        'PlayTrkBtn
        '
        Me.PlayTrkBtn.BackColor = System.Drawing.Color.Transparent
        Me.PlayTrkBtn.BackgroundImage = CType(resources.GetObject("PlayTrkBtn.BackgroundImage"), System.Drawing.Image)
        Me.PlayTrkBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PlayTrkBtn.Location = New System.Drawing.Point(245, 19)
        Me.PlayTrkBtn.Name = "PlayTrkBtn"
        Me.PlayTrkBtn.Size = New System.Drawing.Size(16, 16)
        Me.PlayTrkBtn.TabIndex = 66
        Me.PlayTrkBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.PlayTrkBtn.UserButtonText = ""
        Me.PlayTrkBtn.UserControlEnabled = True
        Me.PlayTrkBtn.UserDisabledPicture = Nothing
        Me.PlayTrkBtn.UserIsButtonPressed = False
        Me.PlayTrkBtn.UserPictureMouseDown = CType(resources.GetObject("PlayTrkBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.PlayTrkBtn.UserPictureMouseOver = CType(resources.GetObject("PlayTrkBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.PlayTrkBtn.UserPictureNormal = CType(resources.GetObject("PlayTrkBtn.UserPictureNormal"), System.Drawing.Image)
        Me.PlayTrkBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.None
        Me.PlayTrkBtn.UserTopPicture = Nothing
        Me.PlayTrkBtn.Visible = False
        '
        'AddTrkBtn
        '
        Me.AddTrkBtn.BackColor = System.Drawing.Color.Transparent
        Me.AddTrkBtn.BackgroundImage = CType(resources.GetObject("AddTrkBtn.BackgroundImage"), System.Drawing.Image)
        Me.AddTrkBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AddTrkBtn.Location = New System.Drawing.Point(85, 14)
        Me.AddTrkBtn.Name = "AddTrkBtn"
        Me.AddTrkBtn.Size = New System.Drawing.Size(27, 27)
        Me.AddTrkBtn.TabIndex = 2
        Me.AddTrkBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.AddTrkBtn.UserButtonText = ""
        Me.AddTrkBtn.UserControlEnabled = True
        Me.AddTrkBtn.UserDisabledPicture = Nothing
        Me.AddTrkBtn.UserIsButtonPressed = False
        Me.AddTrkBtn.UserPictureMouseDown = CType(resources.GetObject("AddTrkBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.AddTrkBtn.UserPictureMouseOver = CType(resources.GetObject("AddTrkBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.AddTrkBtn.UserPictureNormal = CType(resources.GetObject("AddTrkBtn.UserPictureNormal"), System.Drawing.Image)
        Me.AddTrkBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchImage
        Me.AddTrkBtn.UserTopPicture = Nothing
        '
        'AudioTrackImage
        '
        Me.AudioTrackImage.Image = CType(resources.GetObject("AudioTrackImage.Image"), System.Drawing.Image)
        Me.AudioTrackImage.Location = New System.Drawing.Point(2, 419)
        Me.AudioTrackImage.Name = "AudioTrackImage"
        Me.AudioTrackImage.Size = New System.Drawing.Size(167, 50)
        Me.AudioTrackImage.TabIndex = 71
        Me.AudioTrackImage.TabStop = False
        '
        'TrackFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1070, 650)
        Me.Controls.Add(Me.PtnBlkCpyHilit)
        Me.Controls.Add(Me.TrkOffDwn)
        Me.Controls.Add(Me.TrkOffUp)
        Me.Controls.Add(Me.TrkOffNormal)
        Me.Controls.Add(Me.TrkOnDwn)
        Me.Controls.Add(Me.TrkOnUp)
        Me.Controls.Add(Me.TrkOnNormal)
        Me.Controls.Add(Me.HscrllMidLineImg)
        Me.Controls.Add(Me.VscrllMidLineImg)
        Me.Controls.Add(Me.HscrollMidImg)
        Me.Controls.Add(Me.VscrollMidImg)
        Me.Controls.Add(Me.HscrollBgImg)
        Me.Controls.Add(Me.VscrollBgImg)
        Me.Controls.Add(Me.TrackSelImage)
        Me.Controls.Add(Me.TrackSelCtrlImage)
        Me.Controls.Add(Me.TrackCtrlImage)
        Me.Controls.Add(Me.PtnBlkImage)
        Me.Controls.Add(Me.TrkPnlImage)
        Me.Controls.Add(Me.TrackOutImage)
        Me.Controls.Add(Me.TrackImage)
        Me.Controls.Add(Me.AudioTrackImage)
        Me.Controls.Add(Me.VScrlMidPic)
        Me.Controls.Add(Me.HScrlMidPic)
        Me.Controls.Add(Me.DelPtnBlkBtn)
        Me.Controls.Add(Me.PtnBlkPic)
        Me.Controls.Add(Me.PlayTrkPic)
        Me.Controls.Add(Me.TrackPnl)
        Me.Controls.Add(Me.DelTrkPic)
        Me.Name = "TrackFrm"
        Me.Text = "TrackFrm"
        Me.TrackPnl.ResumeLayout(False)
        Me.TrackPnl.PerformLayout()
        CType(Me.PanSliderPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkPanPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolSliderPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkHScrlPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkVScrlPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkVolPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlayTrkPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelTrkPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PtnBlkPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HScrlMidPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VScrlMidPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackOutImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkPnlImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PtnBlkImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackCtrlImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackSelCtrlImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackSelImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VscrollBgImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HscrollBgImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VscrollMidImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HscrollMidImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VscrllMidLineImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HscrllMidLineImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkOnNormal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkOnUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkOnDwn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkOffNormal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkOffUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkOffDwn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PtnBlkCpyHilit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AudioTrackImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrackPnl As System.Windows.Forms.Panel
    Friend WithEvents TrackPic As System.Windows.Forms.PictureBox
    Friend WithEvents AddTrkBtn As WelvoFen.PictureButton
    Friend WithEvents PlayTrkPic As System.Windows.Forms.PictureBox
    Friend WithEvents DelTrkPic As System.Windows.Forms.PictureBox
    Friend WithEvents DelTrkBtn As WelvoFen.PictureButton
    Friend WithEvents PlayTrkBtn As WelvoFen.PictureButton
    Friend WithEvents PtnBlkPic As System.Windows.Forms.PictureBox
    Friend WithEvents DelPtnBlkBtn As WelvoFen.PictureButton
    Friend WithEvents TrkMovRght As WelvoFen.PictureButton
    Friend WithEvents TrkMovLft As WelvoFen.PictureButton
    Friend WithEvents TrkMoveUp As WelvoFen.PictureButton
    Friend WithEvents TrkMoveDown As WelvoFen.PictureButton
    Friend WithEvents TrkHScrlPic As System.Windows.Forms.PictureBox
    Friend WithEvents TrkVScrlPic As System.Windows.Forms.PictureBox
    Friend WithEvents HScrlMidPic As System.Windows.Forms.PictureBox
    Friend WithEvents VScrlMidPic As System.Windows.Forms.PictureBox
    Friend WithEvents TrackImage As System.Windows.Forms.PictureBox
    Friend WithEvents TrackOutImage As System.Windows.Forms.PictureBox
    Friend WithEvents TrkPnlImage As System.Windows.Forms.PictureBox
    Friend WithEvents PtnBlkImage As System.Windows.Forms.PictureBox
    Friend WithEvents TrackCtrlImage As System.Windows.Forms.PictureBox
    Friend WithEvents TrackSelCtrlImage As System.Windows.Forms.PictureBox
    Friend WithEvents TrackSelImage As System.Windows.Forms.PictureBox
    Friend WithEvents VscrollBgImg As System.Windows.Forms.PictureBox
    Friend WithEvents HscrollBgImg As System.Windows.Forms.PictureBox
    Friend WithEvents VscrollMidImg As System.Windows.Forms.PictureBox
    Friend WithEvents HscrollMidImg As System.Windows.Forms.PictureBox
    Friend WithEvents VscrllMidLineImg As System.Windows.Forms.PictureBox
    Friend WithEvents HscrllMidLineImg As System.Windows.Forms.PictureBox
    Friend WithEvents TrkAddLbl As System.Windows.Forms.Label
    Friend WithEvents PtnBlkMnu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddAudTrk As WelvoFen.PictureButton
    Friend WithEvents FileOpenAddAudTrk As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TrkOnOffBtn As WelvoFen.PictureButton
    Friend WithEvents TrkVolPic As System.Windows.Forms.PictureBox
    Friend WithEvents VolSliderPic As System.Windows.Forms.PictureBox
    Friend WithEvents VolLbl As System.Windows.Forms.Label
    Friend WithEvents TrkPanPic As System.Windows.Forms.PictureBox
    Friend WithEvents PanSliderPic As System.Windows.Forms.PictureBox
    Friend WithEvents TrkOnNormal As System.Windows.Forms.PictureBox
    Friend WithEvents TrkOnUp As System.Windows.Forms.PictureBox
    Friend WithEvents TrkOnDwn As System.Windows.Forms.PictureBox
    Friend WithEvents TrkOffNormal As System.Windows.Forms.PictureBox
    Friend WithEvents TrkOffUp As System.Windows.Forms.PictureBox
    Friend WithEvents TrkOffDwn As System.Windows.Forms.PictureBox
    Friend WithEvents PtnBlkCpyHilit As System.Windows.Forms.PictureBox
    Friend WithEvents AudioTrackImage As System.Windows.Forms.PictureBox
End Class
