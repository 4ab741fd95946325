<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmKunEdit
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _EdKan_0 As System.Windows.Forms.CheckBox
	Public WithEvents EdMIni2 As System.Windows.Forms.RadioButton
	Public WithEvents EdMIni1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents EdName As System.Windows.Forms.TextBox
	Public WithEvents EdTelNr As System.Windows.Forms.TextBox
	Public WithEvents EdGer As System.Windows.Forms.ListBox
	Public WithEvents BefEdOK As System.Windows.Forms.Button
	Public WithEvents BefEdAbbrechen As System.Windows.Forms.Button
	Public WithEvents EdKenn As System.Windows.Forms.TextBox
	Public WithEvents EdPass As System.Windows.Forms.TextBox
	Public WithEvents EdSr As System.Windows.Forms.ListBox
	Public WithEvents _EdKan_1 As System.Windows.Forms.CheckBox
	Public WithEvents _EdKan_2 As System.Windows.Forms.CheckBox
	Public WithEvents _EdKan_3 As System.Windows.Forms.CheckBox
	Public WithEvents _EdKan_4 As System.Windows.Forms.CheckBox
	Public WithEvents _EdKan_5 As System.Windows.Forms.CheckBox
	Public WithEvents lblSync As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lblPass As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._EdKan_0 = New System.Windows.Forms.CheckBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.EdMIni2 = New System.Windows.Forms.RadioButton
        Me.EdMIni1 = New System.Windows.Forms.RadioButton
        Me.EdName = New System.Windows.Forms.TextBox
        Me.EdTelNr = New System.Windows.Forms.TextBox
        Me.EdGer = New System.Windows.Forms.ListBox
        Me.BefEdOK = New System.Windows.Forms.Button
        Me.BefEdAbbrechen = New System.Windows.Forms.Button
        Me.EdKenn = New System.Windows.Forms.TextBox
        Me.EdPass = New System.Windows.Forms.TextBox
        Me.EdSr = New System.Windows.Forms.ListBox
        Me._EdKan_1 = New System.Windows.Forms.CheckBox
        Me._EdKan_2 = New System.Windows.Forms.CheckBox
        Me._EdKan_3 = New System.Windows.Forms.CheckBox
        Me._EdKan_4 = New System.Windows.Forms.CheckBox
        Me._EdKan_5 = New System.Windows.Forms.CheckBox
        Me.lblSync = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblPass = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.tlpnlButton = New System.Windows.Forms.TableLayoutPanel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Frame1.SuspendLayout()
        Me.tlpnlButton.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        '_EdKan_0
        '
        Me._EdKan_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._EdKan_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._EdKan_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EdKan_0.Location = New System.Drawing.Point(229, 5)
        Me._EdKan_0.Name = "_EdKan_0"
        Me._EdKan_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._EdKan_0.Size = New System.Drawing.Size(124, 20)
        Me._EdKan_0.TabIndex = 13
        Me._EdKan_0.Text = "0"
        Me._EdKan_0.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.EdMIni2)
        Me.Frame1.Controls.Add(Me.EdMIni1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 38)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(73, 40)
        Me.Frame1.TabIndex = 24
        Me.Frame1.TabStop = False
        '
        'EdMIni2
        '
        Me.EdMIni2.Cursor = System.Windows.Forms.Cursors.Default
        Me.EdMIni2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EdMIni2.Location = New System.Drawing.Point(40, 12)
        Me.EdMIni2.Name = "EdMIni2"
        Me.EdMIni2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EdMIni2.Size = New System.Drawing.Size(25, 20)
        Me.EdMIni2.TabIndex = 5
        Me.EdMIni2.TabStop = True
        Me.EdMIni2.Text = "2"
        Me.EdMIni2.UseVisualStyleBackColor = False
        '
        'EdMIni1
        '
        Me.EdMIni1.Cursor = System.Windows.Forms.Cursors.Default
        Me.EdMIni1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EdMIni1.Location = New System.Drawing.Point(8, 12)
        Me.EdMIni1.Name = "EdMIni1"
        Me.EdMIni1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EdMIni1.Size = New System.Drawing.Size(25, 20)
        Me.EdMIni1.TabIndex = 4
        Me.EdMIni1.TabStop = True
        Me.EdMIni1.Text = "1"
        Me.EdMIni1.UseVisualStyleBackColor = False
        '
        'EdName
        '
        Me.EdName.AcceptsReturn = True
        Me.EdName.BackColor = System.Drawing.SystemColors.Window
        Me.EdName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EdName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EdName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EdName.Location = New System.Drawing.Point(125, 5)
        Me.EdName.MaxLength = 25
        Me.EdName.Name = "EdName"
        Me.EdName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EdName.Size = New System.Drawing.Size(166, 20)
        Me.EdName.TabIndex = 1
        Me.EdName.Text = "AbcdefGhijklmnOpqrstUvw"
        '
        'EdTelNr
        '
        Me.EdTelNr.AcceptsReturn = True
        Me.EdTelNr.BackColor = System.Drawing.SystemColors.Window
        Me.EdTelNr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EdTelNr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EdTelNr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EdTelNr.Location = New System.Drawing.Point(0, 5)
        Me.EdTelNr.MaxLength = 20
        Me.EdTelNr.Name = "EdTelNr"
        Me.EdTelNr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EdTelNr.Size = New System.Drawing.Size(166, 20)
        Me.EdTelNr.TabIndex = 2
        Me.EdTelNr.Text = "12345678901234567890"
        '
        'EdGer
        '
        Me.EdGer.BackColor = System.Drawing.SystemColors.Window
        Me.EdGer.Cursor = System.Windows.Forms.Cursors.Default
        Me.EdGer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EdGer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EdGer.Location = New System.Drawing.Point(5, 22)
        Me.EdGer.Name = "EdGer"
        Me.EdGer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EdGer.Size = New System.Drawing.Size(80, 67)
        Me.EdGer.TabIndex = 7
        '
        'BefEdOK
        '
        Me.BefEdOK.BackColor = System.Drawing.SystemColors.Control
        Me.BefEdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefEdOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.BefEdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefEdOK.Location = New System.Drawing.Point(196, 10)
        Me.BefEdOK.Name = "BefEdOK"
        Me.BefEdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefEdOK.Size = New System.Drawing.Size(113, 34)
        Me.BefEdOK.TabIndex = 14
        Me.BefEdOK.Text = "OK"
        Me.BefEdOK.UseVisualStyleBackColor = False
        '
        'BefEdAbbrechen
        '
        Me.BefEdAbbrechen.BackColor = System.Drawing.SystemColors.Control
        Me.BefEdAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefEdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefEdAbbrechen.Dock = System.Windows.Forms.DockStyle.Left
        Me.BefEdAbbrechen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefEdAbbrechen.Location = New System.Drawing.Point(355, 10)
        Me.BefEdAbbrechen.Name = "BefEdAbbrechen"
        Me.BefEdAbbrechen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefEdAbbrechen.Size = New System.Drawing.Size(113, 34)
        Me.BefEdAbbrechen.TabIndex = 15
        Me.BefEdAbbrechen.Text = "Abbrechen"
        Me.BefEdAbbrechen.UseVisualStyleBackColor = False
        '
        'EdKenn
        '
        Me.EdKenn.AcceptsReturn = True
        Me.EdKenn.BackColor = System.Drawing.SystemColors.Window
        Me.EdKenn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EdKenn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EdKenn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EdKenn.Location = New System.Drawing.Point(125, 5)
        Me.EdKenn.MaxLength = 8
        Me.EdKenn.Name = "EdKenn"
        Me.EdKenn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EdKenn.Size = New System.Drawing.Size(166, 20)
        Me.EdKenn.TabIndex = 0
        Me.EdKenn.Text = "Text1"
        '
        'EdPass
        '
        Me.EdPass.AcceptsReturn = True
        Me.EdPass.BackColor = System.Drawing.SystemColors.Window
        Me.EdPass.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EdPass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EdPass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EdPass.Location = New System.Drawing.Point(125, 5)
        Me.EdPass.MaxLength = 6
        Me.EdPass.Name = "EdPass"
        Me.EdPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EdPass.Size = New System.Drawing.Size(166, 20)
        Me.EdPass.TabIndex = 3
        Me.EdPass.Text = "Text1"
        '
        'EdSr
        '
        Me.EdSr.BackColor = System.Drawing.SystemColors.Window
        Me.EdSr.Cursor = System.Windows.Forms.Cursors.Default
        Me.EdSr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EdSr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EdSr.Location = New System.Drawing.Point(5, 22)
        Me.EdSr.Name = "EdSr"
        Me.EdSr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EdSr.Size = New System.Drawing.Size(90, 67)
        Me.EdSr.TabIndex = 6
        '
        '_EdKan_1
        '
        Me._EdKan_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._EdKan_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._EdKan_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EdKan_1.Location = New System.Drawing.Point(45, 5)
        Me._EdKan_1.Name = "_EdKan_1"
        Me._EdKan_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._EdKan_1.Size = New System.Drawing.Size(60, 20)
        Me._EdKan_1.TabIndex = 8
        Me._EdKan_1.Text = "1"
        Me._EdKan_1.UseVisualStyleBackColor = False
        '
        '_EdKan_2
        '
        Me._EdKan_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._EdKan_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._EdKan_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EdKan_2.Location = New System.Drawing.Point(105, 5)
        Me._EdKan_2.Name = "_EdKan_2"
        Me._EdKan_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._EdKan_2.Size = New System.Drawing.Size(60, 20)
        Me._EdKan_2.TabIndex = 9
        Me._EdKan_2.Text = "2"
        Me._EdKan_2.UseVisualStyleBackColor = False
        '
        '_EdKan_3
        '
        Me._EdKan_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._EdKan_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._EdKan_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EdKan_3.Location = New System.Drawing.Point(293, 5)
        Me._EdKan_3.Name = "_EdKan_3"
        Me._EdKan_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._EdKan_3.Size = New System.Drawing.Size(60, 20)
        Me._EdKan_3.TabIndex = 10
        Me._EdKan_3.Text = "7"
        Me._EdKan_3.UseVisualStyleBackColor = False
        '
        '_EdKan_4
        '
        Me._EdKan_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._EdKan_4.Dock = System.Windows.Forms.DockStyle.Left
        Me._EdKan_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EdKan_4.Location = New System.Drawing.Point(165, 5)
        Me._EdKan_4.Name = "_EdKan_4"
        Me._EdKan_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._EdKan_4.Size = New System.Drawing.Size(64, 20)
        Me._EdKan_4.TabIndex = 11
        Me._EdKan_4.Text = "3+4"
        Me._EdKan_4.UseVisualStyleBackColor = False
        '
        '_EdKan_5
        '
        Me._EdKan_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._EdKan_5.Dock = System.Windows.Forms.DockStyle.Left
        Me._EdKan_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._EdKan_5.Location = New System.Drawing.Point(229, 5)
        Me._EdKan_5.Name = "_EdKan_5"
        Me._EdKan_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._EdKan_5.Size = New System.Drawing.Size(64, 20)
        Me._EdKan_5.TabIndex = 12
        Me._EdKan_5.Text = "5+6"
        Me._EdKan_5.UseVisualStyleBackColor = False
        '
        'lblSync
        '
        Me.lblSync.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSync.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSync.Location = New System.Drawing.Point(5, 5)
        Me.lblSync.Name = "lblSync"
        Me.lblSync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSync.Size = New System.Drawing.Size(224, 20)
        Me.lblSync.TabIndex = 25
        Me.lblSync.Text = "Synchronisierung der Geräteuhr:"
        Me.lblSync.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(80, 33)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Modem- Initialisierung:"
        '
        'Label8
        '
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Kundenname"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(5, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(120, 30)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Telefonnummer bzw. IP-Adresse:Port"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(5, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(80, 17)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Gerät:"
        '
        'Label11
        '
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(40, 20)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Kanal:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(5, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Messstellenkennung"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPass
        '
        Me.lblPass.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPass.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPass.Location = New System.Drawing.Point(5, 5)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPass.Size = New System.Drawing.Size(120, 20)
        Me.lblPass.TabIndex = 17
        Me.lblPass.Text = "Passwort"
        Me.lblPass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(5, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(90, 17)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Anschluss:"
        '
        'tlpnlButton
        '
        Me.tlpnlButton.BackColor = System.Drawing.Color.Transparent
        Me.tlpnlButton.ColumnCount = 3
        Me.tlpnlButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpnlButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpnlButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpnlButton.Controls.Add(Me.BefEdAbbrechen, 2, 1)
        Me.tlpnlButton.Controls.Add(Me.BefEdOK, 0, 1)
        Me.tlpnlButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tlpnlButton.Location = New System.Drawing.Point(10, 164)
        Me.tlpnlButton.Name = "tlpnlButton"
        Me.tlpnlButton.RowCount = 2
        Me.tlpnlButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpnlButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpnlButton.Size = New System.Drawing.Size(664, 47)
        Me.tlpnlButton.TabIndex = 26
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.Panel6)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(306, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
        Me.Panel7.Size = New System.Drawing.Size(368, 159)
        Me.Panel7.TabIndex = 22
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel12)
        Me.Panel6.Controls.Add(Me.Panel11)
        Me.Panel6.Controls.Add(Me.Panel10)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(5, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(358, 94)
        Me.Panel6.TabIndex = 21
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.EdGer)
        Me.Panel12.Controls.Add(Me.Label10)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.Location = New System.Drawing.Point(220, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Padding = New System.Windows.Forms.Padding(5, 5, 15, 5)
        Me.Panel12.Size = New System.Drawing.Size(100, 94)
        Me.Panel12.TabIndex = 2
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.EdSr)
        Me.Panel11.Controls.Add(Me.Label15)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel11.Location = New System.Drawing.Point(110, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(5, 5, 15, 5)
        Me.Panel11.Size = New System.Drawing.Size(110, 94)
        Me.Panel11.TabIndex = 1
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Frame1)
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Padding = New System.Windows.Forms.Padding(5, 5, 25, 5)
        Me.Panel10.Size = New System.Drawing.Size(110, 94)
        Me.Panel10.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me._EdKan_3)
        Me.Panel8.Controls.Add(Me._EdKan_5)
        Me.Panel8.Controls.Add(Me._EdKan_4)
        Me.Panel8.Controls.Add(Me._EdKan_2)
        Me.Panel8.Controls.Add(Me._EdKan_1)
        Me.Panel8.Controls.Add(Me.Label11)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(5, 94)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel8.Size = New System.Drawing.Size(358, 30)
        Me.Panel8.TabIndex = 22
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me._EdKan_0)
        Me.Panel9.Controls.Add(Me.lblSync)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel9.Location = New System.Drawing.Point(5, 124)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel9.Size = New System.Drawing.Size(358, 30)
        Me.Panel9.TabIndex = 23
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(10, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 159)
        Me.Panel1.TabIndex = 16
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.EdPass)
        Me.Panel5.Controls.Add(Me.lblPass)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 100)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel5.Size = New System.Drawing.Size(296, 30)
        Me.Panel5.TabIndex = 20
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel13)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 60)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(296, 40)
        Me.Panel4.TabIndex = 19
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.EdTelNr)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(125, 5)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Panel13.Size = New System.Drawing.Size(166, 30)
        Me.Panel13.TabIndex = 22
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.EdName)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 30)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel3.Size = New System.Drawing.Size(296, 30)
        Me.Panel3.TabIndex = 18
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.EdKenn)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(296, 30)
        Me.Panel2.TabIndex = 17
        '
        'FrmKunEdit
        '
        Me.AcceptButton = Me.BefEdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.BefEdAbbrechen
        Me.ClientSize = New System.Drawing.Size(684, 221)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tlpnlButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(10, 271)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmKunEdit"
        Me.Padding = New System.Windows.Forms.Padding(10, 5, 10, 10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kundeneditor"
        Me.Frame1.ResumeLayout(False)
        Me.tlpnlButton.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents tlpnlButton As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel6 As System.Windows.Forms.Panel
	Friend WithEvents Panel5 As System.Windows.Forms.Panel
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Panel7 As System.Windows.Forms.Panel
	Friend WithEvents Panel9 As System.Windows.Forms.Panel
	Friend WithEvents Panel8 As System.Windows.Forms.Panel
	Friend WithEvents Panel11 As System.Windows.Forms.Panel
	Friend WithEvents Panel10 As System.Windows.Forms.Panel
	Friend WithEvents Panel12 As System.Windows.Forms.Panel
	Friend WithEvents Panel13 As System.Windows.Forms.Panel

End Class
