<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAnzeigeS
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
    Public WithEvents AScroll As System.Windows.Forms.HScrollBar
	Public WithEvents AText As System.Windows.Forms.TextBox
	Public WithEvents BefSchließen As System.Windows.Forms.Button
	Public WithEvents BefDrucken As System.Windows.Forms.Button
	Public WithEvents ASeite As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAnzeigeS))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AScroll = New System.Windows.Forms.HScrollBar()
        Me.AText = New System.Windows.Forms.TextBox()
        Me.BefSchließen = New System.Windows.Forms.Button()
        Me.BefDrucken = New System.Windows.Forms.Button()
        Me.ASeite = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'AScroll
        '
        Me.AScroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.AScroll.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AScroll.LargeChange = 5
        Me.AScroll.Location = New System.Drawing.Point(10, 23)
        Me.AScroll.Maximum = 32771
        Me.AScroll.Minimum = 1
        Me.AScroll.Name = "AScroll"
        Me.AScroll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AScroll.Size = New System.Drawing.Size(224, 17)
        Me.AScroll.TabIndex = 3
        Me.AScroll.TabStop = True
        Me.AScroll.Value = 1
        '
        'AText
        '
        Me.AText.AcceptsReturn = True
        Me.AText.BackColor = System.Drawing.SystemColors.Window
        Me.AText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AText.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.AText.Location = New System.Drawing.Point(10, 0)
        Me.AText.MaxLength = 0
        Me.AText.Multiline = True
        Me.AText.Name = "AText"
        Me.AText.ReadOnly = True
        Me.AText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AText.Size = New System.Drawing.Size(544, 365)
        Me.AText.TabIndex = 1
        Me.AText.Text = "Text1"
        '
        'BefSchließen
        '
        Me.BefSchließen.BackColor = System.Drawing.SystemColors.Control
        Me.BefSchließen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefSchließen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefSchließen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefSchließen.Location = New System.Drawing.Point(10, 12)
        Me.BefSchließen.Name = "BefSchließen"
        Me.BefSchließen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefSchließen.Size = New System.Drawing.Size(140, 26)
        Me.BefSchließen.TabIndex = 0
        Me.BefSchließen.Text = "Schließen"
        Me.BefSchließen.UseVisualStyleBackColor = False
        '
        'BefDrucken
        '
        Me.BefDrucken.BackColor = System.Drawing.SystemColors.Control
        Me.BefDrucken.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefDrucken.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefDrucken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefDrucken.Location = New System.Drawing.Point(10, 12)
        Me.BefDrucken.Name = "BefDrucken"
        Me.BefDrucken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefDrucken.Size = New System.Drawing.Size(140, 26)
        Me.BefDrucken.TabIndex = 2
        Me.BefDrucken.Text = "Drucken"
        Me.BefDrucken.UseVisualStyleBackColor = False
        '
        'ASeite
        '
        Me.ASeite.BackColor = System.Drawing.Color.Transparent
        Me.ASeite.Cursor = System.Windows.Forms.Cursors.Default
        Me.ASeite.Dock = System.Windows.Forms.DockStyle.Top
        Me.ASeite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ASeite.Location = New System.Drawing.Point(10, 5)
        Me.ASeite.Name = "ASeite"
        Me.ASeite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ASeite.Size = New System.Drawing.Size(224, 17)
        Me.ASeite.TabIndex = 4
        Me.ASeite.Text = "Seite 13 von 26"
        Me.ASeite.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(564, 50)
        Me.Panel1.TabIndex = 5
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.AScroll)
        Me.Panel4.Controls.Add(Me.ASeite)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(160, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10, 5, 10, 10)
        Me.Panel4.Size = New System.Drawing.Size(244, 50)
        Me.Panel4.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BefSchließen)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(404, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10, 12, 10, 12)
        Me.Panel3.Size = New System.Drawing.Size(160, 50)
        Me.Panel3.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BefDrucken)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 12, 10, 12)
        Me.Panel2.Size = New System.Drawing.Size(160, 50)
        Me.Panel2.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.AText)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 50)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(10, 0, 10, 10)
        Me.Panel5.Size = New System.Drawing.Size(564, 375)
        Me.Panel5.TabIndex = 6
        '
        'FrmAnzeigeS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BefSchließen
        Me.ClientSize = New System.Drawing.Size(564, 425)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 26)
        Me.MinimizeBox = False
        Me.Name = "FrmAnzeigeS"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AnzeigeS"
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel5 As Panel
#End Region
End Class
