<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SongDurationFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SongDurationFrm))
        Me.SelDurLbl = New System.Windows.Forms.Label()
        Me.SelDurLst = New System.Windows.Forms.ComboBox()
        Me.CancelBtn = New WelvoFen.PictureButton()
        Me.OkBtn = New WelvoFen.PictureButton()
        Me.SuspendLayout()
        '
        'SelDurLbl
        '
        Me.SelDurLbl.AutoSize = True
        Me.SelDurLbl.BackColor = System.Drawing.Color.Transparent
        Me.SelDurLbl.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelDurLbl.ForeColor = System.Drawing.Color.White
        Me.SelDurLbl.Location = New System.Drawing.Point(45, 13)
        Me.SelDurLbl.Name = "SelDurLbl"
        Me.SelDurLbl.Size = New System.Drawing.Size(173, 16)
        Me.SelDurLbl.TabIndex = 1
        Me.SelDurLbl.Text = "Select Song Duration (in Minutes)"
        '
        'SelDurLst
        '
        Me.SelDurLst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SelDurLst.FormattingEnabled = True
        Me.SelDurLst.Items.AddRange(New Object() {"0.5", "1", "2", "3", "4", "5", "6", "8", "10"})
        Me.SelDurLst.Location = New System.Drawing.Point(47, 36)
        Me.SelDurLst.Name = "SelDurLst"
        Me.SelDurLst.Size = New System.Drawing.Size(165, 21)
        Me.SelDurLst.TabIndex = 3
        '
        'CancelBtn
        '
        Me.CancelBtn.BackColor = System.Drawing.Color.Transparent
        Me.CancelBtn.BackgroundImage = CType(resources.GetObject("CancelBtn.BackgroundImage"), System.Drawing.Image)
        Me.CancelBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelBtn.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.ForeColor = System.Drawing.Color.White
        Me.CancelBtn.Location = New System.Drawing.Point(132, 69)
        Me.CancelBtn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(66, 26)
        Me.CancelBtn.TabIndex = 2
        Me.CancelBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.CancelBtn.UserButtonText = "Cancel"
        Me.CancelBtn.UserControlEnabled = True
        Me.CancelBtn.UserDisabledPicture = Nothing
        Me.CancelBtn.UserIsButtonPressed = False
        Me.CancelBtn.UserPictureMouseDown = CType(resources.GetObject("CancelBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.CancelBtn.UserPictureMouseOver = CType(resources.GetObject("CancelBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.CancelBtn.UserPictureNormal = CType(resources.GetObject("CancelBtn.UserPictureNormal"), System.Drawing.Image)
        Me.CancelBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.CancelBtn.UserTopPicture = Nothing
        '
        'OkBtn
        '
        Me.OkBtn.BackColor = System.Drawing.Color.Transparent
        Me.OkBtn.BackgroundImage = CType(resources.GetObject("OkBtn.BackgroundImage"), System.Drawing.Image)
        Me.OkBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OkBtn.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkBtn.ForeColor = System.Drawing.Color.White
        Me.OkBtn.Location = New System.Drawing.Point(58, 69)
        Me.OkBtn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(66, 26)
        Me.OkBtn.TabIndex = 2
        Me.OkBtn.UserButtonPressType = WelvoFen.PictureButton.ButtonPressType.NormalButton
        Me.OkBtn.UserButtonText = "Ok"
        Me.OkBtn.UserControlEnabled = True
        Me.OkBtn.UserDisabledPicture = Nothing
        Me.OkBtn.UserIsButtonPressed = False
        Me.OkBtn.UserPictureMouseDown = CType(resources.GetObject("OkBtn.UserPictureMouseDown"), System.Drawing.Image)
        Me.OkBtn.UserPictureMouseOver = CType(resources.GetObject("OkBtn.UserPictureMouseOver"), System.Drawing.Image)
        Me.OkBtn.UserPictureNormal = CType(resources.GetObject("OkBtn.UserPictureNormal"), System.Drawing.Image)
        Me.OkBtn.UserPictureSizeMode = WelvoFen.PictureButton.PictureStretchMode.StretchObject
        Me.OkBtn.UserTopPicture = Nothing
        '
        'SongDurationFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(259, 116)
        Me.Controls.Add(Me.SelDurLst)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.SelDurLbl)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SongDurationFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SelDurLbl As System.Windows.Forms.Label
    Friend WithEvents OkBtn As WelvoFen.PictureButton
    Friend WithEvents CancelBtn As WelvoFen.PictureButton
    Friend WithEvents SelDurLst As System.Windows.Forms.ComboBox
End Class
