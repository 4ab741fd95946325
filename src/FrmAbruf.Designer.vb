<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbruf
#Region "Vom Windows Form-Designer generierter Code "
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
    Public WithEvents BefMinimieren As System.Windows.Forms.Button
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents BefAbbrechen As System.Windows.Forms.Button
    Public WithEvents BefSchließen As System.Windows.Forms.Button
    Public WithEvents BefProtokoll As System.Windows.Forms.Button
    Public WithEvents AAktZeit As System.Windows.Forms.Label
    Public WithEvents AAZeit As System.Windows.Forms.Label
    Public WithEvents AWarten As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents AStatus As System.Windows.Forms.Label
    Public WithEvents AName As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents AZeitraum As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BefMinimieren = New System.Windows.Forms.Button
        Me.BefAbbrechen = New System.Windows.Forms.Button
        Me.BefSchließen = New System.Windows.Forms.Button
        Me.BefProtokoll = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AWarten = New System.Windows.Forms.GroupBox
        Me.AAktZeit = New System.Windows.Forms.Label
        Me.AAZeit = New System.Windows.Forms.Label
        Me.lblRx = New System.Windows.Forms.Label()
        Me.lblTx = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.AStatus = New System.Windows.Forms.Label
        Me.AName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.AZeitraum = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.AWarten.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'BefMinimieren
        '
        Me.BefMinimieren.BackColor = System.Drawing.SystemColors.Control
        Me.BefMinimieren.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefMinimieren.Dock = System.Windows.Forms.DockStyle.Right
        Me.BefMinimieren.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefMinimieren.Location = New System.Drawing.Point(306, 0)
        Me.BefMinimieren.Name = "BefMinimieren"
        Me.BefMinimieren.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefMinimieren.Size = New System.Drawing.Size(18, 18)
        Me.BefMinimieren.TabIndex = 14
        Me.BefMinimieren.Text = "_"
        Me.ToolTip1.SetToolTip(Me.BefMinimieren, "Fenster minimieren")
        Me.BefMinimieren.UseVisualStyleBackColor = False
        Me.BefMinimieren.Visible = False
        '
        'BefAbbrechen
        '
        Me.BefAbbrechen.BackColor = System.Drawing.SystemColors.Control
        Me.BefAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefAbbrechen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefAbbrechen.Location = New System.Drawing.Point(115, 10)
        Me.BefAbbrechen.Name = "BefAbbrechen"
        Me.BefAbbrechen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefAbbrechen.Size = New System.Drawing.Size(70, 25)
        Me.BefAbbrechen.TabIndex = 12
        Me.BefAbbrechen.Text = "Abbrechen"
        Me.ToolTip1.SetToolTip(Me.BefAbbrechen, "Abbrechen der Übertragung bzw. der Bereitschaft")
        Me.BefAbbrechen.UseVisualStyleBackColor = False
        '
        'BefSchließen
        '
        Me.BefSchließen.BackColor = System.Drawing.SystemColors.Control
        Me.BefSchließen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefSchließen.Dock = System.Windows.Forms.DockStyle.Right
        Me.BefSchließen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefSchließen.Location = New System.Drawing.Point(244, 10)
        Me.BefSchließen.Name = "BefSchließen"
        Me.BefSchließen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefSchließen.Size = New System.Drawing.Size(70, 25)
        Me.BefSchließen.TabIndex = 13
        Me.BefSchließen.Text = "Schließen"
        Me.ToolTip1.SetToolTip(Me.BefSchließen, "Schließen dieses Fensters")
        Me.BefSchließen.UseVisualStyleBackColor = False
        '
        'BefProtokoll
        '
        Me.BefProtokoll.BackColor = System.Drawing.SystemColors.Control
        Me.BefProtokoll.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefProtokoll.Dock = System.Windows.Forms.DockStyle.Left
        Me.BefProtokoll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefProtokoll.Location = New System.Drawing.Point(10, 10)
        Me.BefProtokoll.Name = "BefProtokoll"
        Me.BefProtokoll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefProtokoll.Size = New System.Drawing.Size(70, 25)
        Me.BefProtokoll.TabIndex = 11
        Me.BefProtokoll.Text = "Protokoll"
        Me.ToolTip1.SetToolTip(Me.BefProtokoll, "Ablaufprotokoll anzeigen")
        Me.BefProtokoll.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'AWarten
        '
        Me.AWarten.BackColor = System.Drawing.Color.Transparent
        Me.AWarten.Controls.Add(Me.AAktZeit)
        Me.AWarten.Controls.Add(Me.AAZeit)
        Me.AWarten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AWarten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AWarten.Location = New System.Drawing.Point(10, 10)
        Me.AWarten.Name = "AWarten"
        Me.AWarten.Padding = New System.Windows.Forms.Padding(5)
        Me.AWarten.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AWarten.Size = New System.Drawing.Size(304, 40)
        Me.AWarten.TabIndex = 0
        Me.AWarten.TabStop = False
        Me.AWarten.Text = " Warten bis                                    Aktuelle Zeit "
        '
        'AAktZeit
        '
        Me.AAktZeit.BackColor = System.Drawing.Color.Transparent
        Me.AAktZeit.Cursor = System.Windows.Forms.Cursors.Default
        Me.AAktZeit.Dock = System.Windows.Forms.DockStyle.Right
        Me.AAktZeit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AAktZeit.Location = New System.Drawing.Point(170, 18)
        Me.AAktZeit.Name = "AAktZeit"
        Me.AAktZeit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AAktZeit.Size = New System.Drawing.Size(129, 17)
        Me.AAktZeit.TabIndex = 2
        Me.AAktZeit.Text = "XX.XX.XXXX XX:XX:XX"
        Me.AAktZeit.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.AAktZeit.UseMnemonic = False
        '
        'AAZeit
        '
        Me.AAZeit.BackColor = System.Drawing.Color.Transparent
        Me.AAZeit.Cursor = System.Windows.Forms.Cursors.Default
        Me.AAZeit.Dock = System.Windows.Forms.DockStyle.Left
        Me.AAZeit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AAZeit.Location = New System.Drawing.Point(5, 18)
        Me.AAZeit.Name = "AAZeit"
        Me.AAZeit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AAZeit.Size = New System.Drawing.Size(129, 17)
        Me.AAZeit.TabIndex = 1
        Me.AAZeit.Text = "XX.XX.XXXX XX:XX:XX"
        Me.AAZeit.UseMnemonic = False
        '
        'lblRx
        '
        Me.lblRx.BackColor = System.Drawing.Color.Transparent
        Me.lblRx.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRx.Location = New System.Drawing.Point(35, 0)
        Me.lblRx.Name = "lblRx"
        Me.lblRx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRx.Size = New System.Drawing.Size(279, 20)
        Me.lblRx.TabIndex = 10
        Me.lblRx.Text = "ARx"
        Me.lblRx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRx.UseMnemonic = False
        '
        'lblTx
        '
        Me.lblTx.BackColor = System.Drawing.Color.Transparent
        Me.lblTx.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTx.Location = New System.Drawing.Point(35, 5)
        Me.lblTx.Name = "lblTx"
        Me.lblTx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTx.Size = New System.Drawing.Size(279, 25)
        Me.lblTx.TabIndex = 9
        Me.lblTx.Text = "ATx"
        Me.lblTx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTx.UseMnemonic = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(25, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Rx:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(25, 25)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Tx:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AStatus
        '
        Me.AStatus.BackColor = System.Drawing.Color.Transparent
        Me.AStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.AStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AStatus.Location = New System.Drawing.Point(80, 112)
        Me.AStatus.Name = "AStatus"
        Me.AStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AStatus.Size = New System.Drawing.Size(185, 17)
        Me.AStatus.TabIndex = 6
        Me.AStatus.Text = "AStatus"
        Me.AStatus.UseMnemonic = False
        '
        'AName
        '
        Me.AName.BackColor = System.Drawing.Color.Transparent
        Me.AName.Cursor = System.Windows.Forms.Cursors.Default
        Me.AName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AName.Location = New System.Drawing.Point(90, 5)
        Me.AName.Name = "AName"
        Me.AName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AName.Size = New System.Drawing.Size(224, 25)
        Me.AName.TabIndex = 5
        Me.AName.Text = "ANamefghijklmnopqrstuvwxyz"
        Me.AName.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(80, 25)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Messstelle:"
        '
        'AZeitraum
        '
        Me.AZeitraum.BackColor = System.Drawing.Color.Transparent
        Me.AZeitraum.Cursor = System.Windows.Forms.Cursors.Default
        Me.AZeitraum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AZeitraum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AZeitraum.Location = New System.Drawing.Point(10, 0)
        Me.AZeitraum.Name = "AZeitraum"
        Me.AZeitraum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AZeitraum.Size = New System.Drawing.Size(296, 18)
        Me.AZeitraum.TabIndex = 3
        Me.AZeitraum.Text = "Daten-Zeitraum  vom  XX.XX.XXXX  bis  XX.XX.XXXX"
        Me.AZeitraum.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.AZeitraum.UseMnemonic = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.AZeitraum)
        Me.Panel1.Controls.Add(Me.BefMinimieren)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 10)
        Me.Panel1.Size = New System.Drawing.Size(324, 28)
        Me.Panel1.TabIndex = 16
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.BefAbbrechen)
        Me.Panel2.Controls.Add(Me.BefProtokoll)
        Me.Panel2.Controls.Add(Me.BefSchließen)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 196)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(324, 45)
        Me.Panel2.TabIndex = 17
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.AWarten)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 28)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel3.Size = New System.Drawing.Size(324, 60)
        Me.Panel3.TabIndex = 18
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.AName)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 88)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.Panel4.Size = New System.Drawing.Size(324, 35)
        Me.Panel4.TabIndex = 19
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.lblTx)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 123)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(10, 5, 10, 0)
        Me.Panel5.Size = New System.Drawing.Size(324, 30)
        Me.Panel5.TabIndex = 20
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.lblRx)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 153)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Panel6.Size = New System.Drawing.Size(324, 20)
        Me.Panel6.TabIndex = 21
        '
        'FrmAbruf
        '
        Me.AcceptButton = Me.BefSchließen
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BefAbbrechen
        Me.ClientSize = New System.Drawing.Size(324, 241)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.AStatus)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(66, 91)
        Me.Name = "FrmAbruf"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datenabruf"
        Me.AWarten.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
#End Region
    Private WithEvents lblTx As System.Windows.Forms.Label
    Private WithEvents lblRx As System.Windows.Forms.Label
End Class
