<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About_Frm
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
        Me.FmSoundGeneratorLbl = New System.Windows.Forms.Label()
        Me.VersionLbl = New System.Windows.Forms.Label()
        Me.CopyRightLbl = New System.Windows.Forms.Label()
        Me.CopyrightTxtBx = New System.Windows.Forms.TextBox()
        Me.ContactTxtBx = New System.Windows.Forms.TextBox()
        Me.LicenseInfoLbl = New System.Windows.Forms.Label()
        Me.LicenseLbl = New System.Windows.Forms.Label()
        Me.DontDiscloseLbl = New System.Windows.Forms.Label()
        Me.WebsiteLbl = New System.Windows.Forms.Label()
        Me.WebsiteLinkLbl1 = New System.Windows.Forms.LinkLabel()
        Me.WebsiteLinkLbl2 = New System.Windows.Forms.LinkLabel()
        Me.WebsiteLinkLbl3 = New System.Windows.Forms.LinkLabel()
        Me.WebsiteLinkLbl4 = New System.Windows.Forms.LinkLabel()
        Me.LicenseCodeFmBtn = New System.Windows.Forms.Button()
        Me.OkFmBtn = New System.Windows.Forms.Button()
        Me.CancelFmBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FmSoundGeneratorLbl
        '
        Me.FmSoundGeneratorLbl.AutoSize = True
        Me.FmSoundGeneratorLbl.BackColor = System.Drawing.Color.Transparent
        Me.FmSoundGeneratorLbl.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FmSoundGeneratorLbl.ForeColor = System.Drawing.Color.Gold
        Me.FmSoundGeneratorLbl.Location = New System.Drawing.Point(109, 18)
        Me.FmSoundGeneratorLbl.Name = "FmSoundGeneratorLbl"
        Me.FmSoundGeneratorLbl.Size = New System.Drawing.Size(270, 24)
        Me.FmSoundGeneratorLbl.TabIndex = 0
        Me.FmSoundGeneratorLbl.Text = "IxbeLio BeatStudio Junior"
        '
        'VersionLbl
        '
        Me.VersionLbl.AutoSize = True
        Me.VersionLbl.BackColor = System.Drawing.Color.Transparent
        Me.VersionLbl.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLbl.ForeColor = System.Drawing.Color.White
        Me.VersionLbl.Location = New System.Drawing.Point(363, 42)
        Me.VersionLbl.Name = "VersionLbl"
        Me.VersionLbl.Size = New System.Drawing.Size(108, 18)
        Me.VersionLbl.TabIndex = 1
        Me.VersionLbl.Text = "Feb 2011 Version"
        '
        'CopyRightLbl
        '
        Me.CopyRightLbl.AutoSize = True
        Me.CopyRightLbl.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyRightLbl.ForeColor = System.Drawing.Color.White
        Me.CopyRightLbl.Location = New System.Drawing.Point(20, 71)
        Me.CopyRightLbl.Name = "CopyRightLbl"
        Me.CopyRightLbl.Size = New System.Drawing.Size(457, 20)
        Me.CopyRightLbl.TabIndex = 2
        Me.CopyRightLbl.Text = "Copyright 1999-2011 Dalriro Mivitia, All Rights Reserved."
        '
        'CopyrightTxtBx
        '
        Me.CopyrightTxtBx.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CopyrightTxtBx.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CopyrightTxtBx.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyrightTxtBx.Location = New System.Drawing.Point(63, 99)
        Me.CopyrightTxtBx.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CopyrightTxtBx.Multiline = True
        Me.CopyrightTxtBx.Name = "CopyrightTxtBx"
        Me.CopyrightTxtBx.ReadOnly = True
        Me.CopyrightTxtBx.Size = New System.Drawing.Size(362, 60)
        Me.CopyrightTxtBx.TabIndex = 100
        Me.CopyrightTxtBx.TabStop = False
        Me.CopyrightTxtBx.Text = "IxbeLio BeatStudio Junior is created and owned by it's author:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dalriro Mivitia, 12" & _
            " Sample Road, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sample Town, Sampleland 00000." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ContactTxtBx
        '
        Me.ContactTxtBx.BackColor = System.Drawing.SystemColors.Window
        Me.ContactTxtBx.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactTxtBx.Location = New System.Drawing.Point(64, 167)
        Me.ContactTxtBx.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ContactTxtBx.Multiline = True
        Me.ContactTxtBx.Name = "ContactTxtBx"
        Me.ContactTxtBx.ReadOnly = True
        Me.ContactTxtBx.Size = New System.Drawing.Size(362, 60)
        Me.ContactTxtBx.TabIndex = 150
        Me.ContactTxtBx.TabStop = False
        Me.ContactTxtBx.Text = "Website:  http://www.ixbelio.example/ " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Email: info@ixbelio.example  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alt.email: author@mail.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LicenseInfoLbl
        '
        Me.LicenseInfoLbl.AutoSize = True
        Me.LicenseInfoLbl.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseInfoLbl.ForeColor = System.Drawing.Color.White
        Me.LicenseInfoLbl.Location = New System.Drawing.Point(20, 234)
        Me.LicenseInfoLbl.Name = "LicenseInfoLbl"
        Me.LicenseInfoLbl.Size = New System.Drawing.Size(101, 22)
        Me.LicenseInfoLbl.TabIndex = 5
        Me.LicenseInfoLbl.Text = "License Info:"
        '
        'LicenseLbl
        '
        Me.LicenseLbl.BackColor = System.Drawing.Color.Transparent
        Me.LicenseLbl.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseLbl.ForeColor = System.Drawing.Color.White
        Me.LicenseLbl.Location = New System.Drawing.Point(63, 260)
        Me.LicenseLbl.Name = "LicenseLbl"
        Me.LicenseLbl.Size = New System.Drawing.Size(362, 56)
        Me.LicenseLbl.TabIndex = 6
        Me.LicenseLbl.Text = "Save function is disabled and number of tracks and Channels are limited to two. Y" & _
            "ou need to buy license to use with out any limits. Visit our web site to buy lic" & _
            "ense, it is only US$40."
        '
        'DontDiscloseLbl
        '
        Me.DontDiscloseLbl.AutoSize = True
        Me.DontDiscloseLbl.BackColor = System.Drawing.Color.Transparent
        Me.DontDiscloseLbl.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DontDiscloseLbl.ForeColor = System.Drawing.Color.White
        Me.DontDiscloseLbl.Location = New System.Drawing.Point(63, 316)
        Me.DontDiscloseLbl.Name = "DontDiscloseLbl"
        Me.DontDiscloseLbl.Size = New System.Drawing.Size(302, 18)
        Me.DontDiscloseLbl.TabIndex = 7
        Me.DontDiscloseLbl.Text = "Do not disclose your unique License code to others."
        '
        'WebsiteLbl
        '
        Me.WebsiteLbl.AutoSize = True
        Me.WebsiteLbl.BackColor = System.Drawing.Color.Transparent
        Me.WebsiteLbl.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLbl.ForeColor = System.Drawing.Color.White
        Me.WebsiteLbl.Location = New System.Drawing.Point(21, 345)
        Me.WebsiteLbl.Name = "WebsiteLbl"
        Me.WebsiteLbl.Size = New System.Drawing.Size(454, 18)
        Me.WebsiteLbl.TabIndex = 8
        Me.WebsiteLbl.Text = "In addition to this we also have other music softwares. Please visit our web site" & _
            "."
        '
        'WebsiteLinkLbl1
        '
        Me.WebsiteLinkLbl1.AutoSize = True
        Me.WebsiteLinkLbl1.BackColor = System.Drawing.Color.Transparent
        Me.WebsiteLinkLbl1.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLinkLbl1.LinkColor = System.Drawing.Color.White
        Me.WebsiteLinkLbl1.Location = New System.Drawing.Point(66, 373)
        Me.WebsiteLinkLbl1.Name = "WebsiteLinkLbl1"
        Me.WebsiteLinkLbl1.Size = New System.Drawing.Size(349, 18)
        Me.WebsiteLinkLbl1.TabIndex = 14
        Me.WebsiteLinkLbl1.TabStop = True
        Me.WebsiteLinkLbl1.Text = "Click here to visit our web site:  http://www.ixbelio.example/"
        '
        'WebsiteLinkLbl2
        '
        Me.WebsiteLinkLbl2.AutoSize = True
        Me.WebsiteLinkLbl2.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLinkLbl2.LinkColor = System.Drawing.Color.White
        Me.WebsiteLinkLbl2.Location = New System.Drawing.Point(66, 399)
        Me.WebsiteLinkLbl2.Name = "WebsiteLinkLbl2"
        Me.WebsiteLinkLbl2.Size = New System.Drawing.Size(115, 18)
        Me.WebsiteLinkLbl2.TabIndex = 15
        Me.WebsiteLinkLbl2.TabStop = True
        Me.WebsiteLinkLbl2.Text = "Click here buy now"
        '
        'WebsiteLinkLbl3
        '
        Me.WebsiteLinkLbl3.AutoSize = True
        Me.WebsiteLinkLbl3.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLinkLbl3.LinkColor = System.Drawing.Color.White
        Me.WebsiteLinkLbl3.Location = New System.Drawing.Point(205, 399)
        Me.WebsiteLinkLbl3.Name = "WebsiteLinkLbl3"
        Me.WebsiteLinkLbl3.Size = New System.Drawing.Size(163, 18)
        Me.WebsiteLinkLbl3.TabIndex = 16
        Me.WebsiteLinkLbl3.TabStop = True
        Me.WebsiteLinkLbl3.Text = "Click here to ask a question"
        '
        'WebsiteLinkLbl4
        '
        Me.WebsiteLinkLbl4.AutoSize = True
        Me.WebsiteLinkLbl4.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLinkLbl4.LinkColor = System.Drawing.Color.White
        Me.WebsiteLinkLbl4.Location = New System.Drawing.Point(395, 399)
        Me.WebsiteLinkLbl4.Name = "WebsiteLinkLbl4"
        Me.WebsiteLinkLbl4.Size = New System.Drawing.Size(35, 18)
        Me.WebsiteLinkLbl4.TabIndex = 17
        Me.WebsiteLinkLbl4.TabStop = True
        Me.WebsiteLinkLbl4.Text = "Email"
        '
        'LicenseCodeFmBtn
        '
        Me.LicenseCodeFmBtn.AutoSize = True
        Me.LicenseCodeFmBtn.BackColor = System.Drawing.Color.Transparent
        Me.LicenseCodeFmBtn.Location = New System.Drawing.Point(46, 435)
        Me.LicenseCodeFmBtn.Name = "LicenseCodeFmBtn"
        Me.LicenseCodeFmBtn.Size = New System.Drawing.Size(135, 26)
        Me.LicenseCodeFmBtn.TabIndex = 1
        Me.LicenseCodeFmBtn.Text = "Enter the License Code"
        Me.LicenseCodeFmBtn.UseVisualStyleBackColor = False
        Me.LicenseCodeFmBtn.Visible = False
        '
        'OkFmBtn
        '
        Me.OkFmBtn.BackColor = System.Drawing.Color.Transparent
        Me.OkFmBtn.Location = New System.Drawing.Point(276, 435)
        Me.OkFmBtn.Name = "OkFmBtn"
        Me.OkFmBtn.Size = New System.Drawing.Size(75, 26)
        Me.OkFmBtn.TabIndex = 2
        Me.OkFmBtn.Text = "Ok"
        Me.OkFmBtn.UseVisualStyleBackColor = False
        '
        'CancelFmBtn
        '
        Me.CancelFmBtn.BackColor = System.Drawing.Color.Transparent
        Me.CancelFmBtn.Location = New System.Drawing.Point(366, 435)
        Me.CancelFmBtn.Name = "CancelFmBtn"
        Me.CancelFmBtn.Size = New System.Drawing.Size(75, 26)
        Me.CancelFmBtn.TabIndex = 3
        Me.CancelFmBtn.Text = "Cancel"
        Me.CancelFmBtn.UseVisualStyleBackColor = False
        '
        'About_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(497, 474)
        Me.Controls.Add(Me.CancelFmBtn)
        Me.Controls.Add(Me.OkFmBtn)
        Me.Controls.Add(Me.LicenseCodeFmBtn)
        Me.Controls.Add(Me.WebsiteLinkLbl4)
        Me.Controls.Add(Me.WebsiteLinkLbl3)
        Me.Controls.Add(Me.WebsiteLinkLbl2)
        Me.Controls.Add(Me.WebsiteLinkLbl1)
        Me.Controls.Add(Me.WebsiteLbl)
        Me.Controls.Add(Me.DontDiscloseLbl)
        Me.Controls.Add(Me.LicenseLbl)
        Me.Controls.Add(Me.LicenseInfoLbl)
        Me.Controls.Add(Me.ContactTxtBx)
        Me.Controls.Add(Me.CopyrightTxtBx)
        Me.Controls.Add(Me.CopyRightLbl)
        Me.Controls.Add(Me.VersionLbl)
        Me.Controls.Add(Me.FmSoundGeneratorLbl)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About_Frm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About IxbeLio BeatStudio Junior"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FmSoundGeneratorLbl As System.Windows.Forms.Label
    Friend WithEvents VersionLbl As System.Windows.Forms.Label
    Friend WithEvents CopyRightLbl As System.Windows.Forms.Label
    Friend WithEvents CopyrightTxtBx As System.Windows.Forms.TextBox
    Friend WithEvents ContactTxtBx As System.Windows.Forms.TextBox
    Friend WithEvents LicenseInfoLbl As System.Windows.Forms.Label
    Friend WithEvents LicenseLbl As System.Windows.Forms.Label
    Friend WithEvents DontDiscloseLbl As System.Windows.Forms.Label
    Friend WithEvents WebsiteLbl As System.Windows.Forms.Label
    Friend WithEvents WebsiteLinkLbl1 As System.Windows.Forms.LinkLabel
    Friend WithEvents WebsiteLinkLbl2 As System.Windows.Forms.LinkLabel
    Friend WithEvents WebsiteLinkLbl3 As System.Windows.Forms.LinkLabel
    Friend WithEvents WebsiteLinkLbl4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LicenseCodeFmBtn As System.Windows.Forms.Button
    Friend WithEvents OkFmBtn As System.Windows.Forms.Button
    Friend WithEvents CancelFmBtn As System.Windows.Forms.Button
End Class
