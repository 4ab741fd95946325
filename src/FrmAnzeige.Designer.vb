<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAnzeige
#Region "Vom Windows Form-Designer generierter Code "
    Inherits System.Windows.Forms.Form
    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents BefLöschen As System.Windows.Forms.Button
	Public WithEvents AList As System.Windows.Forms.ListBox
	Public WithEvents BefSchließen As System.Windows.Forms.Button
	Public WithEvents BefDrucken As System.Windows.Forms.Button
	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BefLöschen = New System.Windows.Forms.Button()
        Me.AList = New System.Windows.Forms.ListBox()
        Me.BefSchließen = New System.Windows.Forms.Button()
        Me.BefDrucken = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BefLöschen
        '
        Me.BefLöschen.BackColor = System.Drawing.SystemColors.Control
        Me.BefLöschen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefLöschen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefLöschen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefLöschen.Location = New System.Drawing.Point(70, 0)
        Me.BefLöschen.Name = "BefLöschen"
        Me.BefLöschen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefLöschen.Size = New System.Drawing.Size(126, 25)
        Me.BefLöschen.TabIndex = 2
        Me.BefLöschen.Text = "Löschen"
        Me.BefLöschen.UseVisualStyleBackColor = False
        '
        'AList
        '
        Me.AList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AList.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.AList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AList.ItemHeight = 15
        Me.AList.Location = New System.Drawing.Point(10, 45)
        Me.AList.Name = "AList"
        Me.AList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AList.Size = New System.Drawing.Size(564, 369)
        Me.AList.TabIndex = 3
        Me.AList.TabStop = False
        '
        'BefSchließen
        '
        Me.BefSchließen.BackColor = System.Drawing.SystemColors.Control
        Me.BefSchließen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefSchließen.Dock = System.Windows.Forms.DockStyle.Right
        Me.BefSchließen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefSchließen.Location = New System.Drawing.Point(415, 0)
        Me.BefSchließen.Name = "BefSchließen"
        Me.BefSchließen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefSchließen.Size = New System.Drawing.Size(89, 25)
        Me.BefSchließen.TabIndex = 0
        Me.BefSchließen.Text = "Schließen"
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
        Me.BefDrucken.Size = New System.Drawing.Size(89, 25)
        Me.BefDrucken.TabIndex = 1
        Me.BefDrucken.Text = "Drucken"
        Me.BefDrucken.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.BefDrucken)
        Me.Panel1.Controls.Add(Me.BefSchließen)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(60, 0, 60, 10)
        Me.Panel1.Size = New System.Drawing.Size(564, 35)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BefLöschen)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(149, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(70, 0, 70, 0)
        Me.Panel2.Size = New System.Drawing.Size(266, 25)
        Me.Panel2.TabIndex = 3
        '
        'FrmAnzeige
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BefSchließen
        Me.ClientSize = New System.Drawing.Size(584, 424)
        Me.Controls.Add(Me.AList)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(4, 26)
        Me.MinimizeBox = False
        Me.Name = "FrmAnzeige"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Anzeige"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
#End Region 
End Class
