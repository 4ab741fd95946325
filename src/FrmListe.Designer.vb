Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmListe
    Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents BefDrucken As System.Windows.Forms.Button
    Public WithEvents BefSchließen As System.Windows.Forms.Button
    Public WithEvents _lvListe_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvListe_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvListe_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvListe_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvListe_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvListe As System.Windows.Forms.ListView
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BefSchließen = New System.Windows.Forms.Button()
        Me.BefDrucken = New System.Windows.Forms.Button()
        Me.lvListe = New System.Windows.Forms.ListView()
        Me._lvListe_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvListe_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvListe_ColumnHeader_3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvListe_ColumnHeader_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvListe_ColumnHeader_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BefSchließen
        '
        Me.BefSchließen.BackColor = System.Drawing.SystemColors.Control
        Me.BefSchließen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefSchließen.Dock = System.Windows.Forms.DockStyle.Right
        Me.BefSchließen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefSchließen.Location = New System.Drawing.Point(399, 0)
        Me.BefSchließen.Name = "BefSchließen"
        Me.BefSchließen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefSchließen.Size = New System.Drawing.Size(105, 30)
        Me.BefSchließen.TabIndex = 1
        Me.BefSchließen.Text = "&Schließen"
        Me.ToolTip1.SetToolTip(Me.BefSchließen, "Dieses Fenster schließen")
        Me.BefSchließen.UseVisualStyleBackColor = False
        '
        'BefDrucken
        '
        Me.BefDrucken.BackColor = System.Drawing.SystemColors.Control
        Me.BefDrucken.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefDrucken.Dock = System.Windows.Forms.DockStyle.Left
        Me.BefDrucken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefDrucken.Location = New System.Drawing.Point(60, 0)
        Me.BefDrucken.Name = "BefDrucken"
        Me.BefDrucken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefDrucken.Size = New System.Drawing.Size(105, 30)
        Me.BefDrucken.TabIndex = 2
        Me.BefDrucken.Text = "&Druckansicht"
        Me.BefDrucken.UseVisualStyleBackColor = False
        '
        'lvListe
        '
        Me.lvListe.BackColor = System.Drawing.SystemColors.Window
        Me.lvListe.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvListe_ColumnHeader_1, Me._lvListe_ColumnHeader_2, Me._lvListe_ColumnHeader_3, Me._lvListe_ColumnHeader_4, Me._lvListe_ColumnHeader_5})
        Me.lvListe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvListe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvListe.HideSelection = False
        Me.lvListe.Location = New System.Drawing.Point(10, 50)
        Me.lvListe.Name = "lvListe"
        Me.lvListe.Size = New System.Drawing.Size(564, 421)
        Me.lvListe.TabIndex = 0
        Me.lvListe.UseCompatibleStateImageBehavior = False
        Me.lvListe.View = System.Windows.Forms.View.Details
        '
        '_lvListe_ColumnHeader_1
        '
        Me._lvListe_ColumnHeader_1.Text = "Name / Gerätecode"
        Me._lvListe_ColumnHeader_1.Width = 160
        '
        '_lvListe_ColumnHeader_2
        '
        Me._lvListe_ColumnHeader_2.Text = "Gerät"
        '
        '_lvListe_ColumnHeader_4
        '
        Me._lvListe_ColumnHeader_4.Width = 140
        '
        '_lvListe_ColumnHeader_5
        '
        Me._lvListe_ColumnHeader_5.Text = "Auslesezeitpunkt"
        Me._lvListe_ColumnHeader_5.Width = 120
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BefSchließen)
        Me.Panel1.Controls.Add(Me.BefDrucken)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(60, 0, 60, 10)
        Me.Panel1.Size = New System.Drawing.Size(564, 40)
        Me.Panel1.TabIndex = 3
        '
        'FrmListe
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BefSchließen
        Me.ClientSize = New System.Drawing.Size(584, 481)
        Me.Controls.Add(Me.lvListe)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MinimizeBox = False
        Me.Name = "FrmListe"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmListe"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
