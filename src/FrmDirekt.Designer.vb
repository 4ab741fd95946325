<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDirekt
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
		InitControls()
	End Sub
	'UserForm overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents BefAbbrechen As System.Windows.Forms.Button
    Public WithEvents BefEinlesen As System.Windows.Forms.Button
	' NOTE: The following procedure is required by the Windows Form Designer
	' It can be modified using the Windows Form Designer.
	' Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BefAbbrechen = New System.Windows.Forms.Button()
        Me.BefEinlesen = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me._ctrlZeitraum = New Mote.UsrCtrl_Zeitraum()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DGer = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.DPass = New System.Windows.Forms.TextBox()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.grpSync = New System.Windows.Forms.GroupBox()
        Me._DKan_0 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._DKan_5 = New System.Windows.Forms.CheckBox()
        Me._DKan_4 = New System.Windows.Forms.CheckBox()
        Me._DKan_3 = New System.Windows.Forms.CheckBox()
        Me._DKan_2 = New System.Windows.Forms.CheckBox()
        Me._DKan_1 = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.grpSync.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BefAbbrechen
        '
        Me.BefAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BefAbbrechen.BackColor = System.Drawing.SystemColors.Control
        Me.BefAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefAbbrechen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefAbbrechen.Location = New System.Drawing.Point(305, 6)
        Me.BefAbbrechen.Name = "BefAbbrechen"
        Me.BefAbbrechen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefAbbrechen.Size = New System.Drawing.Size(105, 30)
        Me.BefAbbrechen.TabIndex = 16
        Me.BefAbbrechen.Text = "Abbrechen"
        Me.BefAbbrechen.UseVisualStyleBackColor = False
        '
        'BefEinlesen
        '
        Me.BefEinlesen.BackColor = System.Drawing.SystemColors.Control
        Me.BefEinlesen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefEinlesen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefEinlesen.Location = New System.Drawing.Point(7, 6)
        Me.BefEinlesen.Name = "BefEinlesen"
        Me.BefEinlesen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefEinlesen.Size = New System.Drawing.Size(105, 30)
        Me.BefEinlesen.TabIndex = 15
        Me.BefEinlesen.Text = "Auslesen"
        Me.BefEinlesen.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel1.Size = New System.Drawing.Size(416, 101)
        Me.Panel1.TabIndex = 20
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._ctrlZeitraum)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(403, 90)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Auszulesender Zeitraum:"
        '
        '_ctrlZeitraum
        '
        Me._ctrlZeitraum.BackColor = System.Drawing.Color.Transparent
        Me._ctrlZeitraum.Dock = System.Windows.Forms.DockStyle.Fill
        Me._ctrlZeitraum.Location = New System.Drawing.Point(3, 16)
        Me._ctrlZeitraum.Margin = New System.Windows.Forms.Padding(6)
        Me._ctrlZeitraum.Name = "_ctrlZeitraum"
        Me._ctrlZeitraum.Size = New System.Drawing.Size(397, 71)
        Me._ctrlZeitraum.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.BefEinlesen)
        Me.Panel2.Controls.Add(Me.BefAbbrechen)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 304)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(80, 10, 80, 10)
        Me.Panel2.Size = New System.Drawing.Size(416, 47)
        Me.Panel2.TabIndex = 21
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.grpSync)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 101)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(416, 203)
        Me.Panel3.TabIndex = 22
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DGer)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Panel5)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(30, 3, 3, 3)
        Me.GroupBox4.Size = New System.Drawing.Size(403, 100)
        Me.GroupBox4.TabIndex = 29
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Auszulesende Geräte:"
        '
        'DGer
        '
        Me.DGer.BackColor = System.Drawing.SystemColors.Window
        Me.DGer.Cursor = System.Windows.Forms.Cursors.Default
        Me.DGer.Dock = System.Windows.Forms.DockStyle.Left
        Me.DGer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DGer.Location = New System.Drawing.Point(74, 16)
        Me.DGer.Name = "DGer"
        Me.DGer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DGer.Size = New System.Drawing.Size(136, 81)
        Me.DGer.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(30, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(44, 81)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Gerät:"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.lblPass)
        Me.Panel5.Location = New System.Drawing.Point(216, 14)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Panel5.Size = New System.Drawing.Size(120, 80)
        Me.Panel5.TabIndex = 26
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel6.AutoSize = True
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.DPass)
        Me.Panel6.Location = New System.Drawing.Point(10, 17)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(50, 5, 5, 5)
        Me.Panel6.Size = New System.Drawing.Size(110, 36)
        Me.Panel6.TabIndex = 23
        '
        'DPass
        '
        Me.DPass.AcceptsReturn = True
        Me.DPass.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DPass.BackColor = System.Drawing.SystemColors.Window
        Me.DPass.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DPass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DPass.Location = New System.Drawing.Point(3, 8)
        Me.DPass.MaxLength = 6
        Me.DPass.Name = "DPass"
        Me.DPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.DPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DPass.Size = New System.Drawing.Size(55, 20)
        Me.DPass.TabIndex = 7
        Me.DPass.Text = "000000"
        '
        'lblPass
        '
        Me.lblPass.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPass.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPass.Location = New System.Drawing.Point(10, 0)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPass.Size = New System.Drawing.Size(110, 17)
        Me.lblPass.TabIndex = 18
        Me.lblPass.Text = "Auslesepasswort:"
        '
        'grpSync
        '
        Me.grpSync.Controls.Add(Me._DKan_0)
        Me.grpSync.Location = New System.Drawing.Point(7, 155)
        Me.grpSync.Name = "grpSync"
        Me.grpSync.Padding = New System.Windows.Forms.Padding(35, 3, 3, 3)
        Me.grpSync.Size = New System.Drawing.Size(403, 43)
        Me.grpSync.TabIndex = 28
        Me.grpSync.TabStop = False
        Me.grpSync.Text = "Synchronisierung der Geräteuhr:"
        '
        '_DKan_0
        '
        Me._DKan_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._DKan_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._DKan_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DKan_0.Location = New System.Drawing.Point(35, 16)
        Me._DKan_0.Name = "_DKan_0"
        Me._DKan_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DKan_0.Size = New System.Drawing.Size(65, 24)
        Me._DKan_0.TabIndex = 20
        Me._DKan_0.Text = "0"
        Me._DKan_0.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._DKan_5)
        Me.GroupBox1.Controls.Add(Me._DKan_4)
        Me.GroupBox1.Controls.Add(Me._DKan_3)
        Me.GroupBox1.Controls.Add(Me._DKan_2)
        Me.GroupBox1.Controls.Add(Me._DKan_1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 106)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(35, 3, 3, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(403, 46)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Auszulesende Kanäle/Sync:"
        '
        '_DKan_5
        '
        Me._DKan_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._DKan_5.Dock = System.Windows.Forms.DockStyle.Left
        Me._DKan_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DKan_5.Location = New System.Drawing.Point(315, 16)
        Me._DKan_5.Name = "_DKan_5"
        Me._DKan_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DKan_5.Size = New System.Drawing.Size(70, 27)
        Me._DKan_5.TabIndex = 18
        Me._DKan_5.Text = "5"
        Me._DKan_5.UseVisualStyleBackColor = False
        '
        '_DKan_4
        '
        Me._DKan_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._DKan_4.Dock = System.Windows.Forms.DockStyle.Left
        Me._DKan_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DKan_4.Location = New System.Drawing.Point(245, 16)
        Me._DKan_4.Name = "_DKan_4"
        Me._DKan_4.Size = New System.Drawing.Size(70, 27)
        Me._DKan_4.TabIndex = 17
        Me._DKan_4.Text = "4"
        Me._DKan_4.UseVisualStyleBackColor = False
        '
        '_DKan_3
        '
        Me._DKan_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._DKan_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._DKan_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DKan_3.Location = New System.Drawing.Point(175, 16)
        Me._DKan_3.Name = "_DKan_3"
        Me._DKan_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DKan_3.Size = New System.Drawing.Size(70, 27)
        Me._DKan_3.TabIndex = 16
        Me._DKan_3.Text = "3"
        Me._DKan_3.UseVisualStyleBackColor = False
        '
        '_DKan_2
        '
        Me._DKan_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._DKan_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._DKan_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DKan_2.Location = New System.Drawing.Point(105, 16)
        Me._DKan_2.Name = "_DKan_2"
        Me._DKan_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DKan_2.Size = New System.Drawing.Size(70, 27)
        Me._DKan_2.TabIndex = 15
        Me._DKan_2.Text = "2"
        Me._DKan_2.UseVisualStyleBackColor = False
        '
        '_DKan_1
        '
        Me._DKan_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._DKan_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._DKan_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._DKan_1.Location = New System.Drawing.Point(35, 16)
        Me._DKan_1.Name = "_DKan_1"
        Me._DKan_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._DKan_1.Size = New System.Drawing.Size(70, 27)
        Me._DKan_1.TabIndex = 14
        Me._DKan_1.Text = "1"
        Me._DKan_1.UseVisualStyleBackColor = False
        '
        'FrmDirekt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BefAbbrechen
        Me.ClientSize = New System.Drawing.Size(416, 351)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(52, 93)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDirekt"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Direkt auslesen"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.grpSync.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _ctrlZeitraum As Mote.UsrCtrl_Zeitraum
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents grpSync As System.Windows.Forms.GroupBox
    Public WithEvents _DKan_0 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents _DKan_5 As System.Windows.Forms.CheckBox
    Public WithEvents _DKan_4 As System.Windows.Forms.CheckBox
    Public WithEvents _DKan_3 As System.Windows.Forms.CheckBox
    Public WithEvents _DKan_2 As System.Windows.Forms.CheckBox
    Public WithEvents _DKan_1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents DGer As System.Windows.Forms.ListBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Public WithEvents DPass As System.Windows.Forms.TextBox
    Public WithEvents lblPass As System.Windows.Forms.Label
#End Region
End Class
