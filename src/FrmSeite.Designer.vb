<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSeite
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
		InitControls()
	End Sub
	'Das Formular überschreibt den Löschvorgang für die Liste der Komponenten.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Wird vom Windows Form-Designer benötigt.
	Dim components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents SAbstand As System.Windows.Forms.ListBox
	Public WithEvents SSize As System.Windows.Forms.ListBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents BefAbbrechen As System.Windows.Forms.Button
	Public WithEvents BefOK As System.Windows.Forms.Button
	Public WithEvents SLinks As System.Windows.Forms.TextBox
	Public WithEvents SOben As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
	'Sie kann mit dem Windows Form-Designer  geändert werden.
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.SAbstand = New System.Windows.Forms.ListBox()
		Me.SSize = New System.Windows.Forms.ListBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.BefAbbrechen = New System.Windows.Forms.Button()
		Me.BefOK = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.SLinks = New System.Windows.Forms.TextBox()
		Me.SOben = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.pnlButton = New System.Windows.Forms.Panel()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.Frame2.SuspendLayout
		Me.Frame1.SuspendLayout
		Me.pnlButton.SuspendLayout
		Me.Panel1.SuspendLayout
		Me.Panel2.SuspendLayout
		Me.SuspendLayout
		'
		'Frame2
		'
		Me.Frame2.Controls.Add(Me.SAbstand)
		Me.Frame2.Controls.Add(Me.SSize)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.Controls.Add(Me.Label3)
		Me.Frame2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(15, 15)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(196, 81)
		Me.Frame2.TabIndex = 9
		Me.Frame2.TabStop = false
		Me.Frame2.Text = " Schrift in Dots "
		'
		'SAbstand
		'
		Me.SAbstand.BackColor = System.Drawing.SystemColors.Window
		Me.SAbstand.Cursor = System.Windows.Forms.Cursors.Default
		Me.SAbstand.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SAbstand.Items.AddRange(New Object() {"0,5", "1", "1,5"})
		Me.SAbstand.Location = New System.Drawing.Point(112, 40)
		Me.SAbstand.Name = "SAbstand"
		Me.SAbstand.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SAbstand.Size = New System.Drawing.Size(49, 43)
		Me.SAbstand.TabIndex = 4
		'
		'SSize
		'
		Me.SSize.BackColor = System.Drawing.SystemColors.Window
		Me.SSize.Cursor = System.Windows.Forms.Cursors.Default
		Me.SSize.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SSize.Items.AddRange(New Object() {"9", "10", "11"})
		Me.SSize.Location = New System.Drawing.Point(24, 40)
		Me.SSize.Name = "SSize"
		Me.SSize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SSize.Size = New System.Drawing.Size(49, 43)
		Me.SSize.TabIndex = 3
		'
		'Label4
		'
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(96, 18)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(97, 17)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "Zeilenabstand:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label3
		'
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(24, 18)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(49, 17)
		Me.Label3.TabIndex = 10
		Me.Label3.Text = "Größe:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'BefAbbrechen
		'
		Me.BefAbbrechen.BackColor = System.Drawing.SystemColors.Control
		Me.BefAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
		Me.BefAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.BefAbbrechen.Dock = System.Windows.Forms.DockStyle.Right
		Me.BefAbbrechen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BefAbbrechen.Location = New System.Drawing.Point(271, 10)
		Me.BefAbbrechen.Name = "BefAbbrechen"
		Me.BefAbbrechen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BefAbbrechen.Size = New System.Drawing.Size(105, 30)
		Me.BefAbbrechen.TabIndex = 6
		Me.BefAbbrechen.Text = "Abbrechen"
		Me.BefAbbrechen.UseVisualStyleBackColor = false
		'
		'BefOK
		'
		Me.BefOK.BackColor = System.Drawing.SystemColors.Control
		Me.BefOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.BefOK.Dock = System.Windows.Forms.DockStyle.Left
		Me.BefOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BefOK.Location = New System.Drawing.Point(50, 10)
		Me.BefOK.Name = "BefOK"
		Me.BefOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BefOK.Size = New System.Drawing.Size(105, 30)
		Me.BefOK.TabIndex = 5
		Me.BefOK.Text = "OK"
		Me.BefOK.UseVisualStyleBackColor = false
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me.SLinks)
		Me.Frame1.Controls.Add(Me.SOben)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(15, 15)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(170, 81)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = false
		Me.Frame1.Text = " Ränder in cm "
		'
		'SLinks
		'
		Me.SLinks.AcceptsReturn = true
		Me.SLinks.BackColor = System.Drawing.SystemColors.Window
		Me.SLinks.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SLinks.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SLinks.Location = New System.Drawing.Point(72, 56)
		Me.SLinks.MaxLength = 0
		Me.SLinks.Name = "SLinks"
		Me.SLinks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SLinks.Size = New System.Drawing.Size(49, 20)
		Me.SLinks.TabIndex = 2
		Me.SLinks.Text = "2.5"
		'
		'SOben
		'
		Me.SOben.AcceptsReturn = true
		Me.SOben.BackColor = System.Drawing.SystemColors.Window
		Me.SOben.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SOben.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SOben.Location = New System.Drawing.Point(72, 24)
		Me.SOben.MaxLength = 0
		Me.SOben.Name = "SOben"
		Me.SOben.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SOben.Size = New System.Drawing.Size(49, 20)
		Me.SOben.TabIndex = 1
		Me.SOben.Text = "2"
		'
		'Label2
		'
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 56)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(41, 17)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "Links:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1
		'
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(41, 17)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "Oben:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'pnlButton
		'
		Me.pnlButton.BackColor = System.Drawing.Color.Transparent
		Me.pnlButton.Controls.Add(Me.BefAbbrechen)
		Me.pnlButton.Controls.Add(Me.BefOK)
		Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnlButton.Location = New System.Drawing.Point(0, 111)
		Me.pnlButton.Name = "pnlButton"
		Me.pnlButton.Padding = New System.Windows.Forms.Padding(50, 10, 50, 10)
		Me.pnlButton.Size = New System.Drawing.Size(426, 50)
		Me.pnlButton.TabIndex = 10
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Transparent
		Me.Panel1.Controls.Add(Me.Frame2)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel1.Location = New System.Drawing.Point(200, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Padding = New System.Windows.Forms.Padding(15)
		Me.Panel1.Size = New System.Drawing.Size(226, 111)
		Me.Panel1.TabIndex = 11
		'
		'Panel2
		'
		Me.Panel2.BackColor = System.Drawing.Color.Transparent
		Me.Panel2.Controls.Add(Me.Frame1)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Padding = New System.Windows.Forms.Padding(15)
		Me.Panel2.Size = New System.Drawing.Size(200, 111)
		Me.Panel2.TabIndex = 12
		'
		'FrmSeite
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.BefAbbrechen
		Me.ClientSize = New System.Drawing.Size(426, 161)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.Panel2)
		Me.Controls.Add(Me.pnlButton)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(30, 95)
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "FrmSeite"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Seite einrichten"
		Me.Frame2.ResumeLayout(false)
		Me.Frame1.ResumeLayout(false)
		Me.Frame1.PerformLayout
		Me.pnlButton.ResumeLayout(false)
		Me.Panel1.ResumeLayout(false)
		Me.Panel2.ResumeLayout(false)
		Me.ResumeLayout(false)
		
End Sub
	Friend WithEvents pnlButton As System.Windows.Forms.Panel
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
#End Region 
End Class
