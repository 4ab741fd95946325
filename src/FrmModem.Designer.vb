<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmModem
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        InitControls()
	End Sub
	'Form overrides dispose to clean up the component list.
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
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents AZeitW As System.Windows.Forms.GroupBox
	Public WithEvents OptZeit As System.Windows.Forms.RadioButton
	Public WithEvents OptSofort As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents OptMark As System.Windows.Forms.RadioButton
	Public WithEvents OptAlle As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents BefAbbrechen As System.Windows.Forms.Button
	Public WithEvents BefAbrufen As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AZeitW = New System.Windows.Forms.GroupBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.dtpZeitZ = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.dtpZeitD = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.OptZeit = New System.Windows.Forms.RadioButton
        Me.OptSofort = New System.Windows.Forms.RadioButton
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.OptMark = New System.Windows.Forms.RadioButton
        Me.OptAlle = New System.Windows.Forms.RadioButton
        Me.BefAbbrechen = New System.Windows.Forms.Button
        Me.BefAbrufen = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.AZeitW.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'AZeitW
        '
        Me.AZeitW.AutoSize = True
        Me.AZeitW.Controls.Add(Me.Panel10)
        Me.AZeitW.Controls.Add(Me.Panel8)
        Me.AZeitW.Dock = System.Windows.Forms.DockStyle.Top
        Me.AZeitW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AZeitW.Location = New System.Drawing.Point(20, 88)
        Me.AZeitW.Name = "AZeitW"
        Me.AZeitW.Padding = New System.Windows.Forms.Padding(5)
        Me.AZeitW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AZeitW.Size = New System.Drawing.Size(170, 92)
        Me.AZeitW.TabIndex = 14
        Me.AZeitW.TabStop = False
        Me.AZeitW.Text = "Abrufzeitpunkt"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.dtpZeitZ)
        Me.Panel10.Controls.Add(Me.Label4)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(5, 57)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel10.Size = New System.Drawing.Size(160, 30)
        Me.Panel10.TabIndex = 18
        '
        'dtpZeitZ
        '
        Me.dtpZeitZ.CustomFormat = "HH:mm"
        Me.dtpZeitZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpZeitZ.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpZeitZ.Location = New System.Drawing.Point(55, 5)
        Me.dtpZeitZ.MinDate = New Date(1999, 1, 1, 0, 0, 0, 0)
        Me.dtpZeitZ.Name = "dtpZeitZ"
        Me.dtpZeitZ.ShowUpDown = True
        Me.dtpZeitZ.Size = New System.Drawing.Size(100, 29)
        Me.dtpZeitZ.TabIndex = 17
        Me.dtpZeitZ.Value = New Date(1999, 12, 31, 0, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(50, 20)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Uhrzeit:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.dtpZeitD)
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(5, 27)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel8.Size = New System.Drawing.Size(160, 30)
        Me.Panel8.TabIndex = 17
        '
        'dtpZeitD
        '
        Me.dtpZeitD.Checked = False
        Me.dtpZeitD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpZeitD.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZeitD.Location = New System.Drawing.Point(55, 5)
        Me.dtpZeitD.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpZeitD.Name = "dtpZeitD"
        Me.dtpZeitD.Size = New System.Drawing.Size(100, 29)
        Me.dtpZeitD.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(50, 20)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Datum:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.OptZeit)
        Me.Frame2.Controls.Add(Me.OptSofort)
        Me.Frame2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(20, 5)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(170, 73)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Wann ?"
        '
        'OptZeit
        '
        Me.OptZeit.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptZeit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptZeit.Location = New System.Drawing.Point(16, 48)
        Me.OptZeit.Name = "OptZeit"
        Me.OptZeit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptZeit.Size = New System.Drawing.Size(113, 17)
        Me.OptZeit.TabIndex = 7
        Me.OptZeit.TabStop = True
        Me.OptZeit.Text = "Uhrzeit gesteuert"
        Me.OptZeit.UseVisualStyleBackColor = False
        '
        'OptSofort
        '
        Me.OptSofort.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSofort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSofort.Location = New System.Drawing.Point(16, 24)
        Me.OptSofort.Name = "OptSofort"
        Me.OptSofort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSofort.Size = New System.Drawing.Size(113, 17)
        Me.OptSofort.TabIndex = 6
        Me.OptSofort.TabStop = True
        Me.OptSofort.Text = "sofort"
        Me.OptSofort.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.OptMark)
        Me.Frame1.Controls.Add(Me.OptAlle)
        Me.Frame1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(50, 5)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(134, 73)
        Me.Frame1.TabIndex = 12
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Abruf "
        '
        'OptMark
        '
        Me.OptMark.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMark.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMark.Location = New System.Drawing.Point(16, 24)
        Me.OptMark.Name = "OptMark"
        Me.OptMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMark.Size = New System.Drawing.Size(113, 17)
        Me.OptMark.TabIndex = 5
        Me.OptMark.TabStop = True
        Me.OptMark.Text = "markierte Stationen"
        Me.OptMark.UseVisualStyleBackColor = False
        '
        'OptAlle
        '
        Me.OptAlle.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAlle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAlle.Location = New System.Drawing.Point(16, 48)
        Me.OptAlle.Name = "OptAlle"
        Me.OptAlle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAlle.Size = New System.Drawing.Size(113, 17)
        Me.OptAlle.TabIndex = 4
        Me.OptAlle.TabStop = True
        Me.OptAlle.Text = "aller Stationen"
        Me.OptAlle.UseVisualStyleBackColor = False
        '
        'BefAbbrechen
        '
        Me.BefAbbrechen.BackColor = System.Drawing.SystemColors.Control
        Me.BefAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefAbbrechen.Dock = System.Windows.Forms.DockStyle.Top
        Me.BefAbbrechen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefAbbrechen.Location = New System.Drawing.Point(10, 10)
        Me.BefAbbrechen.Name = "BefAbbrechen"
        Me.BefAbbrechen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefAbbrechen.Size = New System.Drawing.Size(114, 25)
        Me.BefAbbrechen.TabIndex = 11
        Me.BefAbbrechen.Text = "Abbrechen"
        Me.BefAbbrechen.UseVisualStyleBackColor = False
        '
        'BefAbrufen
        '
        Me.BefAbrufen.BackColor = System.Drawing.SystemColors.Control
        Me.BefAbrufen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefAbrufen.Dock = System.Windows.Forms.DockStyle.Top
        Me.BefAbrufen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefAbrufen.Location = New System.Drawing.Point(10, 10)
        Me.BefAbrufen.Name = "BefAbrufen"
        Me.BefAbrufen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefAbrufen.Size = New System.Drawing.Size(114, 25)
        Me.BefAbrufen.TabIndex = 10
        Me.BefAbrufen.Text = "Abrufen"
        Me.BefAbrufen.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel1.Size = New System.Drawing.Size(444, 80)
        Me.Panel1.TabIndex = 18
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Frame1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 80)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(50, 5, 20, 10)
        Me.Panel4.Size = New System.Drawing.Size(204, 201)
        Me.Panel4.TabIndex = 19
        '
        'Panel6
        '
        Me.Panel6.AutoSize = True
        Me.Panel6.Controls.Add(Me.BefAbbrechen)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(50, 113)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.Panel6.Size = New System.Drawing.Size(134, 35)
        Me.Panel6.TabIndex = 14
        '
        'Panel5
        '
        Me.Panel5.AutoSize = True
        Me.Panel5.Controls.Add(Me.BefAbrufen)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(50, 78)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.Panel5.Size = New System.Drawing.Size(134, 35)
        Me.Panel5.TabIndex = 13
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.AZeitW)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Frame2)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(204, 80)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(20, 5, 50, 10)
        Me.Panel7.Size = New System.Drawing.Size(240, 201)
        Me.Panel7.TabIndex = 20
        '
        'Panel9
        '
        Me.Panel9.AutoSize = True
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(20, 78)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel9.Size = New System.Drawing.Size(170, 10)
        Me.Panel9.TabIndex = 13
        '
        'FrmModem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.BefAbbrechen
        Me.ClientSize = New System.Drawing.Size(444, 281)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(52, 86)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmModem"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Abruf einmalig"
        Me.AZeitW.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents dtpZeitZ As System.Windows.Forms.DateTimePicker
    Dim WithEvents dtpZeitD As System.Windows.Forms.DateTimePicker
#End Region
End Class
