<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.gbMLLR = New System.Windows.Forms.GroupBox()
        Me.gbvc = New System.Windows.Forms.GroupBox()
        Me.tbmusv = New System.Windows.Forms.TextBox()
        Me.lblmusv = New System.Windows.Forms.Label()
        Me.tbmv = New System.Windows.Forms.TextBox()
        Me.lblmv = New System.Windows.Forms.Label()
        Me.tbev = New System.Windows.Forms.TextBox()
        Me.lblev = New System.Windows.Forms.Label()
        Me.tbdv = New System.Windows.Forms.TextBox()
        Me.lbldv = New System.Windows.Forms.Label()
        Me.lblr_fullscreen = New System.Windows.Forms.Label()
        Me.tbr_base_fov = New System.Windows.Forms.TextBox()
        Me.lblr_base_fov = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbr_fullscreenoff = New System.Windows.Forms.RadioButton()
        Me.rbr_fullscreenon = New System.Windows.Forms.RadioButton()
        Me.tbOutput = New System.Windows.Forms.TextBox()
        Me.llBELVILOR = New System.Windows.Forms.LinkLabel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnOutput = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gbMLLR.SuspendLayout()
        Me.gbvc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbMLLR
        '
        Me.gbMLLR.Controls.Add(Me.gbvc)
        Me.gbMLLR.Controls.Add(Me.lblr_fullscreen)
        Me.gbMLLR.Controls.Add(Me.tbr_base_fov)
        Me.gbMLLR.Controls.Add(Me.lblr_base_fov)
        Me.gbMLLR.Controls.Add(Me.Panel1)
        Me.gbMLLR.Location = New System.Drawing.Point(12, 153)
        Me.gbMLLR.Name = "gbMLLR"
        Me.gbMLLR.Size = New System.Drawing.Size(300, 196)
        Me.gbMLLR.TabIndex = 3
        Me.gbMLLR.TabStop = False
        Me.gbMLLR.Text = "Metro Last Light Redux Tweak Tool"
        '
        'gbvc
        '
        Me.gbvc.Controls.Add(Me.tbmusv)
        Me.gbvc.Controls.Add(Me.lblmusv)
        Me.gbvc.Controls.Add(Me.tbmv)
        Me.gbvc.Controls.Add(Me.lblmv)
        Me.gbvc.Controls.Add(Me.tbev)
        Me.gbvc.Controls.Add(Me.lblev)
        Me.gbvc.Controls.Add(Me.tbdv)
        Me.gbvc.Controls.Add(Me.lbldv)
        Me.gbvc.Location = New System.Drawing.Point(41, 72)
        Me.gbvc.Name = "gbvc"
        Me.gbvc.Size = New System.Drawing.Size(218, 117)
        Me.gbvc.TabIndex = 49
        Me.gbvc.TabStop = False
        Me.gbvc.Text = "Volume Controls"
        '
        'tbmusv
        '
        Me.tbmusv.Location = New System.Drawing.Point(139, 84)
        Me.tbmusv.Name = "tbmusv"
        Me.tbmusv.Size = New System.Drawing.Size(54, 20)
        Me.tbmusv.TabIndex = 56
        '
        'lblmusv
        '
        Me.lblmusv.AutoSize = True
        Me.lblmusv.Location = New System.Drawing.Point(21, 87)
        Me.lblmusv.Name = "lblmusv"
        Me.lblmusv.Size = New System.Drawing.Size(73, 13)
        Me.lblmusv.TabIndex = 55
        Me.lblmusv.Text = "Music Volume"
        '
        'tbmv
        '
        Me.tbmv.Location = New System.Drawing.Point(139, 62)
        Me.tbmv.Name = "tbmv"
        Me.tbmv.Size = New System.Drawing.Size(54, 20)
        Me.tbmv.TabIndex = 54
        '
        'lblmv
        '
        Me.lblmv.AutoSize = True
        Me.lblmv.Location = New System.Drawing.Point(21, 65)
        Me.lblmv.Name = "lblmv"
        Me.lblmv.Size = New System.Drawing.Size(77, 13)
        Me.lblmv.TabIndex = 53
        Me.lblmv.Text = "Master Volume"
        '
        'tbev
        '
        Me.tbev.Location = New System.Drawing.Point(139, 40)
        Me.tbev.Name = "tbev"
        Me.tbev.Size = New System.Drawing.Size(54, 20)
        Me.tbev.TabIndex = 52
        '
        'lblev
        '
        Me.lblev.AutoSize = True
        Me.lblev.Location = New System.Drawing.Point(21, 43)
        Me.lblev.Name = "lblev"
        Me.lblev.Size = New System.Drawing.Size(78, 13)
        Me.lblev.TabIndex = 51
        Me.lblev.Text = "Effects Volume"
        '
        'tbdv
        '
        Me.tbdv.Location = New System.Drawing.Point(139, 18)
        Me.tbdv.Name = "tbdv"
        Me.tbdv.Size = New System.Drawing.Size(54, 20)
        Me.tbdv.TabIndex = 50
        '
        'lbldv
        '
        Me.lbldv.AutoSize = True
        Me.lbldv.Location = New System.Drawing.Point(21, 21)
        Me.lbldv.Name = "lbldv"
        Me.lbldv.Size = New System.Drawing.Size(87, 13)
        Me.lbldv.TabIndex = 50
        Me.lbldv.Text = "Dialogue Volume"
        '
        'lblr_fullscreen
        '
        Me.lblr_fullscreen.AutoSize = True
        Me.lblr_fullscreen.Location = New System.Drawing.Point(19, 46)
        Me.lblr_fullscreen.Name = "lblr_fullscreen"
        Me.lblr_fullscreen.Size = New System.Drawing.Size(55, 13)
        Me.lblr_fullscreen.TabIndex = 2
        Me.lblr_fullscreen.Text = "Fullscreen"
        '
        'tbr_base_fov
        '
        Me.tbr_base_fov.Location = New System.Drawing.Point(234, 18)
        Me.tbr_base_fov.Name = "tbr_base_fov"
        Me.tbr_base_fov.Size = New System.Drawing.Size(54, 20)
        Me.tbr_base_fov.TabIndex = 1
        '
        'lblr_base_fov
        '
        Me.lblr_base_fov.AutoSize = True
        Me.lblr_base_fov.Location = New System.Drawing.Point(19, 21)
        Me.lblr_base_fov.Name = "lblr_base_fov"
        Me.lblr_base_fov.Size = New System.Drawing.Size(99, 13)
        Me.lblr_base_fov.TabIndex = 0
        Me.lblr_base_fov.Text = "Field Of View (FOV)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbr_fullscreenoff)
        Me.Panel1.Controls.Add(Me.rbr_fullscreenon)
        Me.Panel1.Location = New System.Drawing.Point(177, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(114, 25)
        Me.Panel1.TabIndex = 4
        '
        'rbr_fullscreenoff
        '
        Me.rbr_fullscreenoff.AutoSize = True
        Me.rbr_fullscreenoff.Location = New System.Drawing.Point(66, 4)
        Me.rbr_fullscreenoff.Name = "rbr_fullscreenoff"
        Me.rbr_fullscreenoff.Size = New System.Drawing.Size(45, 17)
        Me.rbr_fullscreenoff.TabIndex = 5
        Me.rbr_fullscreenoff.TabStop = True
        Me.rbr_fullscreenoff.Text = "OFF"
        Me.rbr_fullscreenoff.UseVisualStyleBackColor = True
        '
        'rbr_fullscreenon
        '
        Me.rbr_fullscreenon.AutoSize = True
        Me.rbr_fullscreenon.Location = New System.Drawing.Point(19, 4)
        Me.rbr_fullscreenon.Name = "rbr_fullscreenon"
        Me.rbr_fullscreenon.Size = New System.Drawing.Size(41, 17)
        Me.rbr_fullscreenon.TabIndex = 4
        Me.rbr_fullscreenon.TabStop = True
        Me.rbr_fullscreenon.Text = "ON"
        Me.rbr_fullscreenon.UseVisualStyleBackColor = True
        '
        'tbOutput
        '
        Me.tbOutput.Location = New System.Drawing.Point(318, 12)
        Me.tbOutput.Multiline = True
        Me.tbOutput.Name = "tbOutput"
        Me.tbOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbOutput.Size = New System.Drawing.Size(514, 308)
        Me.tbOutput.TabIndex = 4
        '
        'llBELVILOR
        '
        Me.llBELVILOR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.llBELVILOR.AutoSize = True
        Me.llBELVILOR.Location = New System.Drawing.Point(702, 331)
        Me.llBELVILOR.Name = "llBELVILOR"
        Me.llBELVILOR.Size = New System.Drawing.Size(130, 13)
        Me.llBELVILOR.TabIndex = 54
        Me.llBELVILOR.TabStop = True
        Me.llBELVILOR.Text = "SampleSite.example"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(480, 331)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(53, 13)
        Me.lblStatus.TabIndex = 53
        Me.lblStatus.Text = "STATUS:"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(399, 326)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 52
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnOutput
        '
        Me.btnOutput.Location = New System.Drawing.Point(318, 326)
        Me.btnOutput.Name = "btnOutput"
        Me.btnOutput.Size = New System.Drawing.Size(75, 23)
        Me.btnOutput.TabIndex = 51
        Me.btnOutput.Text = "Output"
        Me.btnOutput.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.donateforgu150i
        Me.PictureBox2.Location = New System.Drawing.Point(632, 330)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 55
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.mllrWORDSFORPROGRAMbtg300
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(300, 135)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(843, 353)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.llBELVILOR)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnOutput)
        Me.Controls.Add(Me.tbOutput)
        Me.Controls.Add(Me.gbMLLR)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.Text = "Metro Last Light Redux Tweak Tool"
        Me.gbMLLR.ResumeLayout(False)
        Me.gbMLLR.PerformLayout()
        Me.gbvc.ResumeLayout(False)
        Me.gbvc.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents gbMLLR As GroupBox
    Friend WithEvents gbvc As GroupBox
    Friend WithEvents tbmusv As TextBox
    Friend WithEvents lblmusv As Label
    Friend WithEvents tbmv As TextBox
    Friend WithEvents lblmv As Label
    Friend WithEvents tbev As TextBox
    Friend WithEvents lblev As Label
    Friend WithEvents tbdv As TextBox
    Friend WithEvents lbldv As Label
    Friend WithEvents lblr_fullscreen As Label
    Friend WithEvents tbr_base_fov As TextBox
    Friend WithEvents lblr_base_fov As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents rbr_fullscreenoff As RadioButton
    Friend WithEvents rbr_fullscreenon As RadioButton
    Friend WithEvents tbOutput As TextBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents llBELVILOR As LinkLabel
    Friend WithEvents lblStatus As Label
    Friend WithEvents btnSave As Button
    Friend WithEvents btnOutput As Button
End Class
