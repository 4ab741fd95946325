<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKunden
	Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents BefMarkAll As System.Windows.Forms.Button
    Public WithEvents BefMarkNone As System.Windows.Forms.Button
    Public WithEvents BefLöschen As System.Windows.Forms.Button
    Public WithEvents BefNeu As System.Windows.Forms.Button
    Public WithEvents BefEditieren As System.Windows.Forms.Button
    Public WithEvents BefMarkieren As System.Windows.Forms.Button
    Public WithEvents BefSchließen As System.Windows.Forms.Button
    Public WithEvents BefAbbrechen As System.Windows.Forms.Button
    Public WithEvents BefSpeichern As System.Windows.Forms.Button
    Public WithEvents BefDrucken As System.Windows.Forms.Button
    Public WithEvents LabAnzahl As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den \Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem \Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKunden))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BefMarkAll = New System.Windows.Forms.Button
        Me.BefMarkNone = New System.Windows.Forms.Button
        Me.BefLöschen = New System.Windows.Forms.Button
        Me.BefNeu = New System.Windows.Forms.Button
        Me.BefEditieren = New System.Windows.Forms.Button
        Me.BefMarkieren = New System.Windows.Forms.Button
        Me.BefSchließen = New System.Windows.Forms.Button
        Me.BefAbbrechen = New System.Windows.Forms.Button
        Me.BefSpeichern = New System.Windows.Forms.Button
        Me.BefDrucken = New System.Windows.Forms.Button
        Me.LabAnzahl = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lvKuList = New System.Windows.Forms.ListView
        Me._col_M = New System.Windows.Forms.ColumnHeader
        Me._col_Kennung = New System.Windows.Forms.ColumnHeader
        Me._col_Name = New System.Windows.Forms.ColumnHeader
        Me._col_Ini = New System.Windows.Forms.ColumnHeader
        Me._col_TelNr = New System.Windows.Forms.ColumnHeader
        Me._col_Anschluss = New System.Windows.Forms.ColumnHeader
        Me._col_Ger = New System.Windows.Forms.ColumnHeader
        Me._col_Kan = New System.Windows.Forms.ColumnHeader
        Me._col_Id = New System.Windows.Forms.ColumnHeader
        Me.tlpnlTop = New System.Windows.Forms.TableLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbSearch = New System.Windows.Forms.TextBox
        Me.tlpnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'BefMarkAll
        '
        Me.BefMarkAll.BackColor = System.Drawing.Color.Transparent
        Me.tlpnlTop.SetColumnSpan(Me.BefMarkAll, 2)
        Me.BefMarkAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefMarkAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefMarkAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefMarkAll.Location = New System.Drawing.Point(153, 33)
        Me.BefMarkAll.Name = "BefMarkAll"
        Me.BefMarkAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefMarkAll.Size = New System.Drawing.Size(154, 24)
        Me.BefMarkAll.TabIndex = 2
        Me.BefMarkAll.Text = "alle Einträge markieren"
        Me.ToolTip1.SetToolTip(Me.BefMarkAll, "Speichert alle Änderungen")
        Me.BefMarkAll.UseVisualStyleBackColor = False
        '
        'BefMarkNone
        '
        Me.BefMarkNone.BackColor = System.Drawing.Color.Transparent
        Me.tlpnlTop.SetColumnSpan(Me.BefMarkNone, 2)
        Me.BefMarkNone.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefMarkNone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefMarkNone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefMarkNone.Location = New System.Drawing.Point(333, 33)
        Me.BefMarkNone.Name = "BefMarkNone"
        Me.BefMarkNone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefMarkNone.Size = New System.Drawing.Size(163, 24)
        Me.BefMarkNone.TabIndex = 3
        Me.BefMarkNone.Text = "alle Markierungen aufheben"
        Me.ToolTip1.SetToolTip(Me.BefMarkNone, "Änderungen bleiben temporär erhalten")
        Me.BefMarkNone.UseVisualStyleBackColor = False
        '
        'BefLöschen
        '
        Me.BefLöschen.BackColor = System.Drawing.Color.Transparent
        Me.BefLöschen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefLöschen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefLöschen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefLöschen.Location = New System.Drawing.Point(414, 68)
        Me.BefLöschen.Name = "BefLöschen"
        Me.BefLöschen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefLöschen.Size = New System.Drawing.Size(82, 24)
        Me.BefLöschen.TabIndex = 8
        Me.BefLöschen.Text = "Löschen"
        Me.ToolTip1.SetToolTip(Me.BefLöschen, "Löscht den angeklickten Eintrag")
        Me.BefLöschen.UseVisualStyleBackColor = False
        '
        'BefNeu
        '
        Me.BefNeu.BackColor = System.Drawing.Color.Transparent
        Me.BefNeu.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefNeu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefNeu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefNeu.Location = New System.Drawing.Point(333, 68)
        Me.BefNeu.Name = "BefNeu"
        Me.BefNeu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefNeu.Size = New System.Drawing.Size(75, 24)
        Me.BefNeu.TabIndex = 7
        Me.BefNeu.Text = "Neu"
        Me.ToolTip1.SetToolTip(Me.BefNeu, "Neuen Eintrag am Ende der Liste oder vor dem angeklickten Eintrag einfügen")
        Me.BefNeu.UseVisualStyleBackColor = False
        '
        'BefEditieren
        '
        Me.BefEditieren.BackColor = System.Drawing.Color.Transparent
        Me.BefEditieren.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefEditieren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefEditieren.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefEditieren.Location = New System.Drawing.Point(233, 68)
        Me.BefEditieren.Name = "BefEditieren"
        Me.BefEditieren.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefEditieren.Size = New System.Drawing.Size(74, 24)
        Me.BefEditieren.TabIndex = 6
        Me.BefEditieren.Text = "Editieren"
        Me.ToolTip1.SetToolTip(Me.BefEditieren, "Angeklickten Eintrag editieren")
        Me.BefEditieren.UseVisualStyleBackColor = False
        '
        'BefMarkieren
        '
        Me.BefMarkieren.BackColor = System.Drawing.Color.Transparent
        Me.BefMarkieren.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefMarkieren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefMarkieren.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefMarkieren.Location = New System.Drawing.Point(153, 68)
        Me.BefMarkieren.Name = "BefMarkieren"
        Me.BefMarkieren.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefMarkieren.Size = New System.Drawing.Size(74, 24)
        Me.BefMarkieren.TabIndex = 5
        Me.BefMarkieren.Text = "Markieren"
        Me.ToolTip1.SetToolTip(Me.BefMarkieren, "Schaltet die Markierung des angeklickten Eintrags um")
        Me.BefMarkieren.UseVisualStyleBackColor = False
        '
        'BefSchließen
        '
        Me.BefSchließen.BackColor = System.Drawing.Color.Transparent
        Me.BefSchließen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefSchließen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefSchließen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefSchließen.Location = New System.Drawing.Point(414, 3)
        Me.BefSchließen.Name = "BefSchließen"
        Me.BefSchließen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefSchließen.Size = New System.Drawing.Size(82, 24)
        Me.BefSchließen.TabIndex = 1
        Me.BefSchließen.Text = "Schließen"
        Me.ToolTip1.SetToolTip(Me.BefSchließen, "Änderungen bleiben temporär erhalten")
        Me.BefSchließen.UseVisualStyleBackColor = False
        '
        'BefAbbrechen
        '
        Me.BefAbbrechen.BackColor = System.Drawing.Color.Transparent
        Me.BefAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefAbbrechen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefAbbrechen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefAbbrechen.Location = New System.Drawing.Point(333, 3)
        Me.BefAbbrechen.Name = "BefAbbrechen"
        Me.BefAbbrechen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefAbbrechen.Size = New System.Drawing.Size(75, 24)
        Me.BefAbbrechen.TabIndex = 22
        Me.BefAbbrechen.Text = "Abbrechen"
        Me.ToolTip1.SetToolTip(Me.BefAbbrechen, "Verwirft alle Änderungen")
        Me.BefAbbrechen.UseVisualStyleBackColor = False
        '
        'BefSpeichern
        '
        Me.BefSpeichern.BackColor = System.Drawing.Color.Transparent
        Me.BefSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefSpeichern.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefSpeichern.Location = New System.Drawing.Point(233, 3)
        Me.BefSpeichern.Name = "BefSpeichern"
        Me.BefSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefSpeichern.Size = New System.Drawing.Size(74, 24)
        Me.BefSpeichern.TabIndex = 21
        Me.BefSpeichern.Text = "Speichern"
        Me.ToolTip1.SetToolTip(Me.BefSpeichern, "Speichert alle Änderungen")
        Me.BefSpeichern.UseVisualStyleBackColor = False
        '
        'BefDrucken
        '
        Me.BefDrucken.BackColor = System.Drawing.Color.Transparent
        Me.BefDrucken.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefDrucken.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefDrucken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefDrucken.Location = New System.Drawing.Point(153, 3)
        Me.BefDrucken.Name = "BefDrucken"
        Me.BefDrucken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefDrucken.Size = New System.Drawing.Size(74, 24)
        Me.BefDrucken.TabIndex = 20
        Me.BefDrucken.Text = "Drucken"
        Me.ToolTip1.SetToolTip(Me.BefDrucken, "Druckt diese Kundenliste")
        Me.BefDrucken.UseVisualStyleBackColor = False
        '
        'LabAnzahl
        '
        Me.LabAnzahl.AutoSize = True
        Me.LabAnzahl.BackColor = System.Drawing.Color.Transparent
        Me.LabAnzahl.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabAnzahl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabAnzahl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabAnzahl.Location = New System.Drawing.Point(593, 65)
        Me.LabAnzahl.Name = "LabAnzahl"
        Me.LabAnzahl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabAnzahl.Size = New System.Drawing.Size(173, 30)
        Me.LabAnzahl.TabIndex = 16
        Me.LabAnzahl.Text = "9999"
        Me.LabAnzahl.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.LabAnzahl, "Anzahl der Einträge")
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(522, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(65, 30)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Anzahl:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(73, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(74, 30)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Eintrag"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(73, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(74, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Liste"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.tlpnlTop.SetColumnSpan(Me.Panel4, 8)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(53, 63)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(463, 1)
        Me.Panel4.TabIndex = 24
        '
        'lvKuList
        '
        Me.lvKuList.CheckBoxes = True
        Me.lvKuList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._col_M, Me._col_Kennung, Me._col_Name, Me._col_Ini, Me._col_TelNr, Me._col_Anschluss, Me._col_Ger, Me._col_Kan, Me._col_Id})
        Me.lvKuList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvKuList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvKuList.FullRowSelect = True
        Me.lvKuList.HideSelection = False
        Me.lvKuList.Location = New System.Drawing.Point(5, 110)
        Me.lvKuList.MultiSelect = False
        Me.lvKuList.Name = "lvKuList"
        Me.lvKuList.Size = New System.Drawing.Size(769, 443)
        Me.lvKuList.TabIndex = 1
        Me.lvKuList.UseCompatibleStateImageBehavior = False
        Me.lvKuList.View = System.Windows.Forms.View.Details
        '
        '_col_M
        '
        Me._col_M.Text = "M"
        Me._col_M.Width = 30
        '
        '_col_Kennung
        '
        Me._col_Kennung.Text = "Kennung"
        Me._col_Kennung.Width = 100
        '
        '_col_Name
        '
        Me._col_Name.Text = "Kundenname"
        Me._col_Name.Width = 150
        '
        '_col_Ini
        '
        Me._col_Ini.Text = "M.Ini."
        Me._col_Ini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_col_TelNr
        '
        Me._col_TelNr.Text = "Telefonnummer"
        Me._col_TelNr.Width = 140
        '
        '_col_Anschluss
        '
        Me._col_Anschluss.Text = "Anschluss"
        Me._col_Anschluss.Width = 80
        '
        '_col_Ger
        '
        Me._col_Ger.Text = "Gerät"
        '
        '_col_Kan
        '
        Me._col_Kan.Text = "Kanal"
        '
        '_col_Id
        '
        Me._col_Id.Text = "ID"
        Me._col_Id.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tlpnlTop
        '
        Me.tlpnlTop.BackColor = System.Drawing.Color.Transparent
        Me.tlpnlTop.ColumnCount = 11
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.tlpnlTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpnlTop.Controls.Add(Me.Label3, 9, 1)
        Me.tlpnlTop.Controls.Add(Me.LabAnzahl, 10, 3)
        Me.tlpnlTop.Controls.Add(Me.Label12, 9, 3)
        Me.tlpnlTop.Controls.Add(Me.Label1, 2, 0)
        Me.tlpnlTop.Controls.Add(Me.BefLöschen, 7, 3)
        Me.tlpnlTop.Controls.Add(Me.BefMarkNone, 6, 1)
        Me.tlpnlTop.Controls.Add(Me.BefNeu, 6, 3)
        Me.tlpnlTop.Controls.Add(Me.Panel4, 1, 2)
        Me.tlpnlTop.Controls.Add(Me.BefEditieren, 4, 3)
        Me.tlpnlTop.Controls.Add(Me.BefMarkAll, 3, 1)
        Me.tlpnlTop.Controls.Add(Me.BefMarkieren, 3, 3)
        Me.tlpnlTop.Controls.Add(Me.Label2, 2, 3)
        Me.tlpnlTop.Controls.Add(Me.BefSchließen, 7, 0)
        Me.tlpnlTop.Controls.Add(Me.BefDrucken, 3, 0)
        Me.tlpnlTop.Controls.Add(Me.BefAbbrechen, 6, 0)
        Me.tlpnlTop.Controls.Add(Me.BefSpeichern, 4, 0)
        Me.tlpnlTop.Controls.Add(Me.tbSearch, 10, 1)
        Me.tlpnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpnlTop.Location = New System.Drawing.Point(5, 5)
        Me.tlpnlTop.Name = "tlpnlTop"
        Me.tlpnlTop.RowCount = 5
        Me.tlpnlTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpnlTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpnlTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.tlpnlTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpnlTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpnlTop.Size = New System.Drawing.Size(769, 105)
        Me.tlpnlTop.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(522, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 24)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Suche:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbSearch
        '
        Me.tbSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbSearch.Location = New System.Drawing.Point(593, 33)
        Me.tbSearch.Name = "tbSearch"
        Me.tbSearch.Size = New System.Drawing.Size(173, 20)
        Me.tbSearch.TabIndex = 26
        '
        'FrmKunden
        '
        Me.AcceptButton = Me.BefSchließen
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BefAbbrechen
        Me.ClientSize = New System.Drawing.Size(779, 558)
        Me.Controls.Add(Me.lvKuList)
        Me.Controls.Add(Me.tlpnlTop)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 26)
        Me.MinimizeBox = False
        Me.Name = "FrmKunden"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Kundenliste"
        Me.tlpnlTop.ResumeLayout(False)
        Me.tlpnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Public WithEvents _col_M As System.Windows.Forms.ColumnHeader
    Public WithEvents _col_Kennung As System.Windows.Forms.ColumnHeader
    Public WithEvents _col_Name As System.Windows.Forms.ColumnHeader
    Public WithEvents _col_Ini As System.Windows.Forms.ColumnHeader
    Friend WithEvents _col_TelNr As System.Windows.Forms.ColumnHeader
    Friend WithEvents _col_Anschluss As System.Windows.Forms.ColumnHeader
    Friend WithEvents _col_Ger As System.Windows.Forms.ColumnHeader
    Friend WithEvents _col_Kan As System.Windows.Forms.ColumnHeader
    Friend WithEvents tlpnlTop As System.Windows.Forms.TableLayoutPanel
    Private WithEvents lvKuList As System.Windows.Forms.ListView
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbSearch As System.Windows.Forms.TextBox
    Friend WithEvents _col_Id As System.Windows.Forms.ColumnHeader
End Class
