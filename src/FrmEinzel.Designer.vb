<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEinzel
#Region "Windows Form Designer generated code "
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
	Public WithEvents BefAbbrechen As System.Windows.Forms.Button
	Public WithEvents BefAbrufen As System.Windows.Forms.Button
	Public WithEvents BefSpeichern As System.Windows.Forms.Button
	Public WithEvents BefEditieren As System.Windows.Forms.Button
	Public WithEvents lblKunde As System.Windows.Forms.Label
	Public WithEvents fraAbrufen As System.Windows.Forms.GroupBox
	Public WithEvents optNeu As System.Windows.Forms.RadioButton
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BefSpeichern = New System.Windows.Forms.Button()
        Me.BefEditieren = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.fraAbrufen = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BefAbbrechen = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BefAbrufen = New System.Windows.Forms.Button()
        Me.lblKunde = New System.Windows.Forms.Label()
        Me.optNeu = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lvKuList = New System.Windows.Forms.ListView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.tbSearch = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.fraAbrufen.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'BefSpeichern
        '
        Me.BefSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.BefSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefSpeichern.Dock = System.Windows.Forms.DockStyle.Left
        Me.BefSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefSpeichern.Location = New System.Drawing.Point(80, 10)
        Me.BefSpeichern.Name = "BefSpeichern"
        Me.BefSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefSpeichern.Size = New System.Drawing.Size(158, 25)
        Me.BefSpeichern.TabIndex = 20
        Me.BefSpeichern.Text = "in Kundenliste anfügen"
        Me.ToolTip1.SetToolTip(Me.BefSpeichern, "Speichert alle Änderungen")
        Me.BefSpeichern.UseVisualStyleBackColor = False
        '
        'BefEditieren
        '
        Me.BefEditieren.BackColor = System.Drawing.SystemColors.Control
        Me.BefEditieren.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefEditieren.Dock = System.Windows.Forms.DockStyle.Left
        Me.BefEditieren.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefEditieren.Location = New System.Drawing.Point(80, 10)
        Me.BefEditieren.Name = "BefEditieren"
        Me.BefEditieren.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefEditieren.Size = New System.Drawing.Size(158, 25)
        Me.BefEditieren.TabIndex = 19
        Me.BefEditieren.Text = "Messstellenprofil editieren"
        Me.ToolTip1.SetToolTip(Me.BefEditieren, "Angeklickten Eintrag editieren")
        Me.BefEditieren.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.SystemColors.Control
        Me.btnNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNew.Location = New System.Drawing.Point(238, 10)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNew.Size = New System.Drawing.Size(158, 25)
        Me.btnNew.TabIndex = 23
        Me.btnNew.Text = "Neuer Eintrag"
        Me.ToolTip1.SetToolTip(Me.btnNew, "Speichert alle Änderungen")
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'fraAbrufen
        '
        Me.fraAbrufen.AutoSize = True
        Me.fraAbrufen.BackColor = System.Drawing.Color.Transparent
        Me.fraAbrufen.Controls.Add(Me.Panel3)
        Me.fraAbrufen.Controls.Add(Me.Panel2)
        Me.fraAbrufen.Controls.Add(Me.lblKunde)
        Me.fraAbrufen.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.fraAbrufen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAbrufen.Location = New System.Drawing.Point(10, 311)
        Me.fraAbrufen.Name = "fraAbrufen"
        Me.fraAbrufen.Padding = New System.Windows.Forms.Padding(10)
        Me.fraAbrufen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAbrufen.Size = New System.Drawing.Size(604, 120)
        Me.fraAbrufen.TabIndex = 16
        Me.fraAbrufen.TabStop = False
        Me.fraAbrufen.Text = " abzurufen: "
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnNew)
        Me.Panel3.Controls.Add(Me.BefAbbrechen)
        Me.Panel3.Controls.Add(Me.BefSpeichern)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(10, 75)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(80, 10, 80, 0)
        Me.Panel3.Size = New System.Drawing.Size(584, 35)
        Me.Panel3.TabIndex = 24
        '
        'BefAbbrechen
        '
        Me.BefAbbrechen.BackColor = System.Drawing.SystemColors.Control
        Me.BefAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefAbbrechen.Dock = System.Windows.Forms.DockStyle.Right
        Me.BefAbbrechen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefAbbrechen.Location = New System.Drawing.Point(399, 10)
        Me.BefAbbrechen.Name = "BefAbbrechen"
        Me.BefAbbrechen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefAbbrechen.Size = New System.Drawing.Size(105, 25)
        Me.BefAbbrechen.TabIndex = 22
        Me.BefAbbrechen.Text = "Abbrechen"
        Me.BefAbbrechen.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BefAbrufen)
        Me.Panel2.Controls.Add(Me.BefEditieren)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(10, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(80, 10, 80, 0)
        Me.Panel2.Size = New System.Drawing.Size(584, 35)
        Me.Panel2.TabIndex = 23
        '
        'BefAbrufen
        '
        Me.BefAbrufen.BackColor = System.Drawing.SystemColors.Control
        Me.BefAbrufen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefAbrufen.Dock = System.Windows.Forms.DockStyle.Right
        Me.BefAbrufen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefAbrufen.Location = New System.Drawing.Point(399, 10)
        Me.BefAbrufen.Name = "BefAbrufen"
        Me.BefAbrufen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefAbrufen.Size = New System.Drawing.Size(105, 25)
        Me.BefAbrufen.TabIndex = 21
        Me.BefAbrufen.Text = "Abrufen"
        Me.BefAbrufen.UseVisualStyleBackColor = False
        '
        'lblKunde
        '
        Me.lblKunde.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKunde.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblKunde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKunde.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKunde.Location = New System.Drawing.Point(10, 23)
        Me.lblKunde.Name = "lblKunde"
        Me.lblKunde.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKunde.Size = New System.Drawing.Size(584, 17)
        Me.lblKunde.TabIndex = 18
        '
        'optNeu
        '
        Me.optNeu.BackColor = System.Drawing.Color.Transparent
        Me.optNeu.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNeu.Dock = System.Windows.Forms.DockStyle.Top
        Me.optNeu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNeu.Location = New System.Drawing.Point(10, 107)
        Me.optNeu.Name = "optNeu"
        Me.optNeu.Padding = New System.Windows.Forms.Padding(42, 0, 0, 0)
        Me.optNeu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNeu.Size = New System.Drawing.Size(604, 20)
        Me.optNeu.TabIndex = 13
        Me.optNeu.TabStop = True
        Me.optNeu.Text = "Neue Messstelle,  Direkteingabe"
        Me.optNeu.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(0, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(604, 32)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Messstelle in Kundenliste selektieren:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(10, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(604, 17)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Messstelle:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(60, 0, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(604, 80)
        Me.Panel1.TabIndex = 18
        '
        'lvKuList
        '
        Me.lvKuList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvKuList.HideSelection = False
        Me.lvKuList.Location = New System.Drawing.Point(10, 167)
        Me.lvKuList.Name = "lvKuList"
        Me.lvKuList.Size = New System.Drawing.Size(604, 144)
        Me.lvKuList.TabIndex = 19
        Me.lvKuList.UseCompatibleStateImageBehavior = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Splitter1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(10, 127)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Panel4.Size = New System.Drawing.Size(604, 40)
        Me.Panel4.TabIndex = 20
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(404, 8)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Panel5.Size = New System.Drawing.Size(200, 32)
        Me.Panel5.TabIndex = 16
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.tbSearch)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Panel6.Size = New System.Drawing.Size(200, 27)
        Me.Panel6.TabIndex = 17
        '
        'tbSearch
        '
        Me.tbSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbSearch.Location = New System.Drawing.Point(45, 5)
        Me.tbSearch.Name = "tbSearch"
        Me.tbSearch.Size = New System.Drawing.Size(155, 20)
        Me.tbSearch.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(45, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Suche:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Silver
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 5)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Padding = New System.Windows.Forms.Padding(5)
        Me.Splitter1.Size = New System.Drawing.Size(604, 3)
        Me.Splitter1.TabIndex = 21
        Me.Splitter1.TabStop = False
        '
        'FrmEinzel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BefAbbrechen
        Me.ClientSize = New System.Drawing.Size(624, 441)
        Me.Controls.Add(Me.lvKuList)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.optNeu)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.fraAbrufen)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(4, 26)
        Me.MinimizeBox = False
        Me.Name = "FrmEinzel"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Abruf einzelne Messstelle  sofort"
        Me.fraAbrufen.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lvKuList As ListView
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Public WithEvents Label1 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents tbSearch As TextBox
    Friend WithEvents Splitter1 As Splitter
    Public WithEvents btnNew As Button
#End Region
End Class
