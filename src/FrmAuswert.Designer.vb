<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmAuswert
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
	Public WithEvents BefFehler As System.Windows.Forms.Button
	Public WithEvents BefBatterie As System.Windows.Forms.Button
	Public WithEvents TInfo As System.Windows.Forms.TextBox
	Public WithEvents TTel As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents fraDetails As System.Windows.Forms.GroupBox
	Public WithEvents cboKanal As System.Windows.Forms.ComboBox
	Public WithEvents frameKanal As System.Windows.Forms.GroupBox
	Public WithEvents BefSchließen As System.Windows.Forms.Button
	Public WithEvents BefExcel As System.Windows.Forms.Button
	Public WithEvents BefLöschen As System.Windows.Forms.Button
	Public WithEvents BefAuswerten As System.Windows.Forms.Button
	Public WithEvents OptRoh As System.Windows.Forms.RadioButton
	Public WithEvents OptLast As System.Windows.Forms.RadioButton
	Public WithEvents OptMonat As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _lvFileList_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvFileList_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvFileList_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvFileList_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
	Public WithEvents lvFileList As System.Windows.Forms.ListView
	Public WithEvents LabAnzahl As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAuswert))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.BefFehler = New System.Windows.Forms.Button()
		Me.BefBatterie = New System.Windows.Forms.Button()
		Me.BefSchließen = New System.Windows.Forms.Button()
		Me.BefExcel = New System.Windows.Forms.Button()
		Me.BefLöschen = New System.Windows.Forms.Button()
		Me.BefAuswerten = New System.Windows.Forms.Button()
		Me.LabAnzahl = New System.Windows.Forms.Label()
		Me.fraDetails = New System.Windows.Forms.GroupBox()
		Me.TTel = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.TInfo = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.frameKanal = New System.Windows.Forms.GroupBox()
		Me.cboKanal = New System.Windows.Forms.ComboBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.OptRoh = New System.Windows.Forms.RadioButton()
		Me.OptLast = New System.Windows.Forms.RadioButton()
		Me.OptMonat = New System.Windows.Forms.RadioButton()
		Me.lvFileList = New System.Windows.Forms.ListView()
		Me._lvFileList_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
		Me._lvFileList_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
		Me._lvFileList_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader()
		Me._lvFileList_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.Panel4 = New System.Windows.Forms.Panel()
		Me.Panel5 = New System.Windows.Forms.Panel()
		Me.Panel9 = New System.Windows.Forms.Panel()
		Me.Panel10 = New System.Windows.Forms.Panel()
		Me.Panel12 = New System.Windows.Forms.Panel()
		Me.Panel13 = New System.Windows.Forms.Panel()
		Me.Panel11 = New System.Windows.Forms.Panel()
		Me.Panel8 = New System.Windows.Forms.Panel()
		Me.Panel6 = New System.Windows.Forms.Panel()
		Me.Panel7 = New System.Windows.Forms.Panel()
		Me.Panel14 = New System.Windows.Forms.Panel()
		Me.Panel15 = New System.Windows.Forms.Panel()
		Me.Splitter1 = New System.Windows.Forms.Splitter()
		Me.fraDetails.SuspendLayout()
		Me.frameKanal.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Panel5.SuspendLayout()
		Me.Panel9.SuspendLayout()
		Me.Panel10.SuspendLayout()
		Me.Panel12.SuspendLayout()
		Me.Panel13.SuspendLayout()
		Me.Panel11.SuspendLayout()
		Me.Panel8.SuspendLayout()
		Me.Panel6.SuspendLayout()
		Me.Panel7.SuspendLayout()
		Me.Panel14.SuspendLayout()
		Me.Panel15.SuspendLayout()
		Me.SuspendLayout()
		'
		'BefFehler
		'
		Me.BefFehler.BackColor = System.Drawing.SystemColors.Control
		Me.BefFehler.Cursor = System.Windows.Forms.Cursors.Default
		Me.BefFehler.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BefFehler.Location = New System.Drawing.Point(6, 36)
		Me.BefFehler.Name = "BefFehler"
		Me.BefFehler.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BefFehler.Size = New System.Drawing.Size(130, 28)
		Me.BefFehler.TabIndex = 14
		Me.BefFehler.Text = "&Fehlerflagliste"
		Me.ToolTip1.SetToolTip(Me.BefFehler, "Löschen des angeklickten Datensatzes")
		Me.BefFehler.UseVisualStyleBackColor = False
		'
		'BefBatterie
		'
		Me.BefBatterie.BackColor = System.Drawing.SystemColors.Control
		Me.BefBatterie.Cursor = System.Windows.Forms.Cursors.Default
		Me.BefBatterie.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BefBatterie.Location = New System.Drawing.Point(6, 3)
		Me.BefBatterie.Name = "BefBatterie"
		Me.BefBatterie.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BefBatterie.Size = New System.Drawing.Size(130, 28)
		Me.BefBatterie.TabIndex = 13
		Me.BefBatterie.Text = "&Batteriewechselliste"
		Me.ToolTip1.SetToolTip(Me.BefBatterie, "Löschen des angeklickten Datensatzes")
		Me.BefBatterie.UseVisualStyleBackColor = False
		'
		'BefSchließen
		'
		Me.BefSchließen.BackColor = System.Drawing.SystemColors.Control
		Me.BefSchließen.Cursor = System.Windows.Forms.Cursors.Default
		Me.BefSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.BefSchließen.Dock = System.Windows.Forms.DockStyle.Top
		Me.BefSchließen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BefSchließen.Location = New System.Drawing.Point(10, 0)
		Me.BefSchließen.Name = "BefSchließen"
		Me.BefSchließen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BefSchließen.Size = New System.Drawing.Size(380, 28)
		Me.BefSchließen.TabIndex = 8
		Me.BefSchließen.Text = "&Schließen"
		Me.ToolTip1.SetToolTip(Me.BefSchließen, "Dieses Fenster schließen")
		Me.BefSchließen.UseVisualStyleBackColor = False
		'
		'BefExcel
		'
		Me.BefExcel.BackColor = System.Drawing.SystemColors.Control
		Me.BefExcel.Cursor = System.Windows.Forms.Cursors.Default
		Me.BefExcel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BefExcel.Location = New System.Drawing.Point(41, 70)
		Me.BefExcel.Name = "BefExcel"
		Me.BefExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BefExcel.Size = New System.Drawing.Size(120, 28)
		Me.BefExcel.TabIndex = 7
		Me.BefExcel.Text = "Excel &konvertieren"
		Me.ToolTip1.SetToolTip(Me.BefExcel, "Konvertieren des angeklickten Datensatzes in Excel lesbares Format")
		Me.BefExcel.UseVisualStyleBackColor = False
		'
		'BefLöschen
		'
		Me.BefLöschen.BackColor = System.Drawing.SystemColors.Control
		Me.BefLöschen.Cursor = System.Windows.Forms.Cursors.Default
		Me.BefLöschen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BefLöschen.Location = New System.Drawing.Point(41, 36)
		Me.BefLöschen.Name = "BefLöschen"
		Me.BefLöschen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BefLöschen.Size = New System.Drawing.Size(120, 28)
		Me.BefLöschen.TabIndex = 6
		Me.BefLöschen.Text = "&Löschen"
		Me.ToolTip1.SetToolTip(Me.BefLöschen, "Löschen des angeklickten Datensatzes")
		Me.BefLöschen.UseVisualStyleBackColor = False
		'
		'BefAuswerten
		'
		Me.BefAuswerten.BackColor = System.Drawing.SystemColors.Control
		Me.BefAuswerten.Cursor = System.Windows.Forms.Cursors.Default
		Me.BefAuswerten.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BefAuswerten.Location = New System.Drawing.Point(41, 2)
		Me.BefAuswerten.Name = "BefAuswerten"
		Me.BefAuswerten.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BefAuswerten.Size = New System.Drawing.Size(120, 28)
		Me.BefAuswerten.TabIndex = 5
		Me.BefAuswerten.Text = "&Auswerten"
		Me.ToolTip1.SetToolTip(Me.BefAuswerten, "Auswerten des angeklickten Datensatzes gemäß Art der Auswertung und anzeigen")
		Me.BefAuswerten.UseVisualStyleBackColor = False
		'
		'LabAnzahl
		'
		Me.LabAnzahl.BackColor = System.Drawing.Color.Transparent
		Me.LabAnzahl.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabAnzahl.Dock = System.Windows.Forms.DockStyle.Left
		Me.LabAnzahl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabAnzahl.Location = New System.Drawing.Point(0, 0)
		Me.LabAnzahl.Name = "LabAnzahl"
		Me.LabAnzahl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabAnzahl.Size = New System.Drawing.Size(45, 24)
		Me.LabAnzahl.TabIndex = 10
		Me.LabAnzahl.Text = "9999"
		Me.LabAnzahl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.LabAnzahl, "Anzahl der Einträge in dieser Liste")
		'
		'fraDetails
		'
		Me.fraDetails.BackColor = System.Drawing.Color.Transparent
		Me.fraDetails.Controls.Add(Me.TTel)
		Me.fraDetails.Controls.Add(Me.Label4)
		Me.fraDetails.Controls.Add(Me.TInfo)
		Me.fraDetails.Controls.Add(Me.Label1)
		Me.fraDetails.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fraDetails.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDetails.Location = New System.Drawing.Point(5, 0)
		Me.fraDetails.Name = "fraDetails"
		Me.fraDetails.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
		Me.fraDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDetails.Size = New System.Drawing.Size(395, 616)
		Me.fraDetails.TabIndex = 15
		Me.fraDetails.TabStop = False
		'
		'TTel
		'
		Me.TTel.AcceptsReturn = True
		Me.TTel.BackColor = System.Drawing.SystemColors.Window
		Me.TTel.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TTel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TTel.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TTel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TTel.Location = New System.Drawing.Point(5, 187)
		Me.TTel.MaxLength = 0
		Me.TTel.Multiline = True
		Me.TTel.Name = "TTel"
		Me.TTel.ReadOnly = True
		Me.TTel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TTel.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.TTel.Size = New System.Drawing.Size(385, 424)
		Me.TTel.TabIndex = 17
		Me.TTel.WordWrap = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(5, 167)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(385, 20)
		Me.Label4.TabIndex = 18
		Me.Label4.Text = "Inhalt:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TInfo
		'
		Me.TInfo.AcceptsReturn = True
		Me.TInfo.BackColor = System.Drawing.SystemColors.Window
		Me.TInfo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TInfo.Dock = System.Windows.Forms.DockStyle.Top
		Me.TInfo.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TInfo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TInfo.Location = New System.Drawing.Point(5, 30)
		Me.TInfo.MaxLength = 0
		Me.TInfo.Multiline = True
		Me.TInfo.Name = "TInfo"
		Me.TInfo.ReadOnly = True
		Me.TInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TInfo.Size = New System.Drawing.Size(385, 137)
		Me.TInfo.TabIndex = 16
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(5, 13)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(385, 17)
		Me.Label1.TabIndex = 19
		Me.Label1.Text = "Details:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frameKanal
		'
		Me.frameKanal.AutoSize = True
		Me.frameKanal.BackColor = System.Drawing.Color.Transparent
		Me.frameKanal.Controls.Add(Me.cboKanal)
		Me.frameKanal.Dock = System.Windows.Forms.DockStyle.Top
		Me.frameKanal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameKanal.Location = New System.Drawing.Point(10, 0)
		Me.frameKanal.Name = "frameKanal"
		Me.frameKanal.Padding = New System.Windows.Forms.Padding(5)
		Me.frameKanal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameKanal.Size = New System.Drawing.Size(224, 44)
		Me.frameKanal.TabIndex = 11
		Me.frameKanal.TabStop = False
		Me.frameKanal.Text = "Kanal"
		Me.frameKanal.Visible = False
		'
		'cboKanal
		'
		Me.cboKanal.BackColor = System.Drawing.SystemColors.Window
		Me.cboKanal.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboKanal.Dock = System.Windows.Forms.DockStyle.Top
		Me.cboKanal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboKanal.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboKanal.Location = New System.Drawing.Point(5, 18)
		Me.cboKanal.Name = "cboKanal"
		Me.cboKanal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboKanal.Size = New System.Drawing.Size(214, 21)
		Me.cboKanal.TabIndex = 12
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.Transparent
		Me.Frame1.Controls.Add(Me.OptRoh)
		Me.Frame1.Controls.Add(Me.OptLast)
		Me.Frame1.Controls.Add(Me.OptMonat)
		Me.Frame1.Dock = System.Windows.Forms.DockStyle.Left
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(0, 0)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(5)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(159, 104)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Art der Auswertung"
		'
		'OptRoh
		'
		Me.OptRoh.AutoSize = True
		Me.OptRoh.BackColor = System.Drawing.Color.Transparent
		Me.OptRoh.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptRoh.Dock = System.Windows.Forms.DockStyle.Top
		Me.OptRoh.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptRoh.Location = New System.Drawing.Point(5, 60)
		Me.OptRoh.Name = "OptRoh"
		Me.OptRoh.Padding = New System.Windows.Forms.Padding(2)
		Me.OptRoh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptRoh.Size = New System.Drawing.Size(149, 21)
		Me.OptRoh.TabIndex = 4
		Me.OptRoh.TabStop = True
		Me.OptRoh.Text = "Rohtelegramm"
		Me.OptRoh.UseVisualStyleBackColor = False
		'
		'OptLast
		'
		Me.OptLast.AutoSize = True
		Me.OptLast.BackColor = System.Drawing.Color.Transparent
		Me.OptLast.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptLast.Dock = System.Windows.Forms.DockStyle.Top
		Me.OptLast.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptLast.Location = New System.Drawing.Point(5, 39)
		Me.OptLast.Name = "OptLast"
		Me.OptLast.Padding = New System.Windows.Forms.Padding(2)
		Me.OptLast.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptLast.Size = New System.Drawing.Size(149, 21)
		Me.OptLast.TabIndex = 3
		Me.OptLast.TabStop = True
		Me.OptLast.Text = "Lastprofilauswertung"
		Me.OptLast.UseVisualStyleBackColor = False
		'
		'OptMonat
		'
		Me.OptMonat.AutoSize = True
		Me.OptMonat.BackColor = System.Drawing.Color.Transparent
		Me.OptMonat.Checked = True
		Me.OptMonat.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptMonat.Dock = System.Windows.Forms.DockStyle.Top
		Me.OptMonat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptMonat.Location = New System.Drawing.Point(5, 18)
		Me.OptMonat.Name = "OptMonat"
		Me.OptMonat.Padding = New System.Windows.Forms.Padding(2)
		Me.OptMonat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptMonat.Size = New System.Drawing.Size(149, 21)
		Me.OptMonat.TabIndex = 2
		Me.OptMonat.TabStop = True
		Me.OptMonat.Text = "Monatsauswertung"
		Me.OptMonat.UseVisualStyleBackColor = False
		'
		'lvFileList
		'
		Me.lvFileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvFileList_ColumnHeader_1, Me._lvFileList_ColumnHeader_2, Me._lvFileList_ColumnHeader_3, Me._lvFileList_ColumnHeader_4})
		Me.lvFileList.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lvFileList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lvFileList.HideSelection = False
		Me.lvFileList.Location = New System.Drawing.Point(10, 0)
		Me.lvFileList.MultiSelect = False
		Me.lvFileList.Name = "lvFileList"
		Me.lvFileList.Size = New System.Drawing.Size(580, 616)
		Me.lvFileList.TabIndex = 0
		Me.lvFileList.UseCompatibleStateImageBehavior = False
		Me.lvFileList.View = System.Windows.Forms.View.Details
		'
		'_lvFileList_ColumnHeader_1
		'
		Me._lvFileList_ColumnHeader_1.Text = "Dateiname"
		Me._lvFileList_ColumnHeader_1.Width = 260
		'
		'_lvFileList_ColumnHeader_2
		'
		Me._lvFileList_ColumnHeader_2.Text = "Erw."
		Me._lvFileList_ColumnHeader_2.Width = 50
		'
		'_lvFileList_ColumnHeader_3
		'
		Me._lvFileList_ColumnHeader_3.Text = "Dateidatum"
		Me._lvFileList_ColumnHeader_3.Width = 130
		'
		'_lvFileList_ColumnHeader_4
		'
		Me._lvFileList_ColumnHeader_4.Text = "Größe"
		Me._lvFileList_ColumnHeader_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lvFileList_ColumnHeader_4.Width = 80
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(45, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(179, 24)
		Me.Label3.TabIndex = 9
		Me.Label3.Text = "Dateien im Verzeichnis"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Black
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
		Me.Panel1.Location = New System.Drawing.Point(189, 10)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(1, 104)
		Me.Panel1.TabIndex = 17
		'
		'Panel2
		'
		Me.Panel2.BackColor = System.Drawing.Color.Black
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel2.Location = New System.Drawing.Point(597, 10)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(1, 104)
		Me.Panel2.TabIndex = 18
		'
		'Panel3
		'
		Me.Panel3.BackColor = System.Drawing.Color.Black
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel3.Location = New System.Drawing.Point(254, 38)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(1, 66)
		Me.Panel3.TabIndex = 19
		'
		'Panel4
		'
		Me.Panel4.BackColor = System.Drawing.Color.Black
		Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel4.Location = New System.Drawing.Point(0, 10)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(988, 1)
		Me.Panel4.TabIndex = 20
		'
		'Panel5
		'
		Me.Panel5.BackColor = System.Drawing.Color.Transparent
		Me.Panel5.Controls.Add(Me.Panel9)
		Me.Panel5.Controls.Add(Me.Panel2)
		Me.Panel5.Controls.Add(Me.Panel10)
		Me.Panel5.Controls.Add(Me.Panel1)
		Me.Panel5.Controls.Add(Me.Panel6)
		Me.Panel5.Controls.Add(Me.Panel7)
		Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel5.Location = New System.Drawing.Point(0, 0)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Padding = New System.Windows.Forms.Padding(10)
		Me.Panel5.Size = New System.Drawing.Size(1008, 135)
		Me.Panel5.TabIndex = 21
		'
		'Panel9
		'
		Me.Panel9.BackColor = System.Drawing.Color.Transparent
		Me.Panel9.Controls.Add(Me.BefExcel)
		Me.Panel9.Controls.Add(Me.BefLöschen)
		Me.Panel9.Controls.Add(Me.BefAuswerten)
		Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel9.Location = New System.Drawing.Point(190, 10)
		Me.Panel9.Name = "Panel9"
		Me.Panel9.Padding = New System.Windows.Forms.Padding(20, 0, 20, 0)
		Me.Panel9.Size = New System.Drawing.Size(407, 104)
		Me.Panel9.TabIndex = 25
		'
		'Panel10
		'
		Me.Panel10.BackColor = System.Drawing.Color.Transparent
		Me.Panel10.Controls.Add(Me.Panel12)
		Me.Panel10.Controls.Add(Me.Panel3)
		Me.Panel10.Controls.Add(Me.Panel11)
		Me.Panel10.Controls.Add(Me.Panel8)
		Me.Panel10.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel10.Location = New System.Drawing.Point(598, 10)
		Me.Panel10.Name = "Panel10"
		Me.Panel10.Size = New System.Drawing.Size(400, 104)
		Me.Panel10.TabIndex = 26
		'
		'Panel12
		'
		Me.Panel12.BackColor = System.Drawing.Color.Transparent
		Me.Panel12.Controls.Add(Me.frameKanal)
		Me.Panel12.Controls.Add(Me.Panel13)
		Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel12.Location = New System.Drawing.Point(0, 38)
		Me.Panel12.Name = "Panel12"
		Me.Panel12.Padding = New System.Windows.Forms.Padding(10, 0, 20, 0)
		Me.Panel12.Size = New System.Drawing.Size(254, 66)
		Me.Panel12.TabIndex = 26
		'
		'Panel13
		'
		Me.Panel13.BackColor = System.Drawing.Color.Transparent
		Me.Panel13.Controls.Add(Me.Label3)
		Me.Panel13.Controls.Add(Me.LabAnzahl)
		Me.Panel13.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel13.Location = New System.Drawing.Point(10, 42)
		Me.Panel13.Name = "Panel13"
		Me.Panel13.Size = New System.Drawing.Size(224, 24)
		Me.Panel13.TabIndex = 24
		'
		'Panel11
		'
		Me.Panel11.BackColor = System.Drawing.Color.Transparent
		Me.Panel11.Controls.Add(Me.BefFehler)
		Me.Panel11.Controls.Add(Me.BefBatterie)
		Me.Panel11.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel11.Location = New System.Drawing.Point(255, 38)
		Me.Panel11.Name = "Panel11"
		Me.Panel11.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
		Me.Panel11.Size = New System.Drawing.Size(145, 66)
		Me.Panel11.TabIndex = 25
		'
		'Panel8
		'
		Me.Panel8.AutoSize = True
		Me.Panel8.BackColor = System.Drawing.Color.Transparent
		Me.Panel8.Controls.Add(Me.BefSchließen)
		Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel8.Location = New System.Drawing.Point(0, 0)
		Me.Panel8.Name = "Panel8"
		Me.Panel8.Padding = New System.Windows.Forms.Padding(10, 0, 10, 10)
		Me.Panel8.Size = New System.Drawing.Size(400, 38)
		Me.Panel8.TabIndex = 24
		'
		'Panel6
		'
		Me.Panel6.AutoSize = True
		Me.Panel6.BackColor = System.Drawing.Color.Transparent
		Me.Panel6.Controls.Add(Me.Frame1)
		Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
		Me.Panel6.Location = New System.Drawing.Point(10, 10)
		Me.Panel6.Name = "Panel6"
		Me.Panel6.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
		Me.Panel6.Size = New System.Drawing.Size(179, 104)
		Me.Panel6.TabIndex = 22
		'
		'Panel7
		'
		Me.Panel7.AutoSize = True
		Me.Panel7.BackColor = System.Drawing.Color.Transparent
		Me.Panel7.Controls.Add(Me.Panel4)
		Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel7.Location = New System.Drawing.Point(10, 114)
		Me.Panel7.Name = "Panel7"
		Me.Panel7.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
		Me.Panel7.Size = New System.Drawing.Size(988, 11)
		Me.Panel7.TabIndex = 23
		'
		'Panel14
		'
		Me.Panel14.BackColor = System.Drawing.Color.Transparent
		Me.Panel14.Controls.Add(Me.lvFileList)
		Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel14.Location = New System.Drawing.Point(0, 135)
		Me.Panel14.Name = "Panel14"
		Me.Panel14.Padding = New System.Windows.Forms.Padding(10, 0, 5, 10)
		Me.Panel14.Size = New System.Drawing.Size(595, 626)
		Me.Panel14.TabIndex = 22
		'
		'Panel15
		'
		Me.Panel15.BackColor = System.Drawing.Color.Transparent
		Me.Panel15.Controls.Add(Me.fraDetails)
		Me.Panel15.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel15.Location = New System.Drawing.Point(598, 135)
		Me.Panel15.Name = "Panel15"
		Me.Panel15.Padding = New System.Windows.Forms.Padding(5, 0, 10, 10)
		Me.Panel15.Size = New System.Drawing.Size(410, 626)
		Me.Panel15.TabIndex = 20
		'
		'Splitter1
		'
		Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
		Me.Splitter1.Location = New System.Drawing.Point(595, 135)
		Me.Splitter1.Name = "Splitter1"
		Me.Splitter1.Size = New System.Drawing.Size(3, 626)
		Me.Splitter1.TabIndex = 16
		Me.Splitter1.TabStop = False
		'
		'FrmAuswert
		'
		Me.AcceptButton = Me.BefAuswerten
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.BefSchließen
		Me.ClientSize = New System.Drawing.Size(1008, 761)
		Me.Controls.Add(Me.Panel14)
		Me.Controls.Add(Me.Splitter1)
		Me.Controls.Add(Me.Panel15)
		Me.Controls.Add(Me.Panel5)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 26)
		Me.MinimizeBox = False
		Me.Name = "FrmAuswert"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Auswertung"
		Me.fraDetails.ResumeLayout(False)
		Me.fraDetails.PerformLayout()
		Me.frameKanal.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Panel5.ResumeLayout(False)
		Me.Panel5.PerformLayout()
		Me.Panel9.ResumeLayout(False)
		Me.Panel10.ResumeLayout(False)
		Me.Panel10.PerformLayout()
		Me.Panel12.ResumeLayout(False)
		Me.Panel12.PerformLayout()
		Me.Panel13.ResumeLayout(False)
		Me.Panel11.ResumeLayout(False)
		Me.Panel8.ResumeLayout(False)
		Me.Panel6.ResumeLayout(False)
		Me.Panel7.ResumeLayout(False)
		Me.Panel14.ResumeLayout(False)
		Me.Panel15.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents Panel5 As System.Windows.Forms.Panel
	Friend WithEvents Panel10 As System.Windows.Forms.Panel
	Friend WithEvents Panel12 As System.Windows.Forms.Panel
	Friend WithEvents Panel13 As System.Windows.Forms.Panel
	Friend WithEvents Panel11 As System.Windows.Forms.Panel
	Friend WithEvents Panel8 As System.Windows.Forms.Panel
	Friend WithEvents Panel9 As System.Windows.Forms.Panel
	Friend WithEvents Panel6 As System.Windows.Forms.Panel
	Friend WithEvents Panel7 As System.Windows.Forms.Panel
	Friend WithEvents Panel14 As System.Windows.Forms.Panel
	Friend WithEvents Panel15 As System.Windows.Forms.Panel
	Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
End Class
