<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmEht
    Inherits System.Windows.Forms.Form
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
    Public WithEvents BefSchließen As System.Windows.Forms.Button
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents BefButton As System.Windows.Forms.Button
    Public WithEvents lblHead As System.Windows.Forms.Label
    Public WithEvents lblLog As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.BefSchließen = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(components)
        Me.BefButton = New System.Windows.Forms.Button()
        Me.lblHead = New System.Windows.Forms.Label()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BefSchließen
        '
        Me.BefSchließen.BackColor = System.Drawing.SystemColors.Control
        Me.BefSchließen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefSchließen.Dock = System.Windows.Forms.DockStyle.Right
        Me.BefSchließen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefSchließen.Location = New System.Drawing.Point(174, 0)
        Me.BefSchließen.Name = "BefSchließen"
        Me.BefSchließen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefSchließen.Size = New System.Drawing.Size(110, 25)
        Me.BefSchließen.TabIndex = 1
        Me.BefSchließen.Text = "Schließen"
        Me.BefSchließen.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'BefButton
        '
        Me.BefButton.BackColor = System.Drawing.SystemColors.Control
        Me.BefButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.BefButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefButton.Location = New System.Drawing.Point(0, 0)
        Me.BefButton.Name = "BefButton"
        Me.BefButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefButton.Size = New System.Drawing.Size(110, 25)
        Me.BefButton.TabIndex = 0
        Me.BefButton.Text = "BefButton"
        Me.BefButton.UseVisualStyleBackColor = False
        '
        'lblHead
        '
        Me.lblHead.BackColor = System.Drawing.Color.Transparent
        Me.lblHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHead.Location = New System.Drawing.Point(10, 10)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHead.Size = New System.Drawing.Size(284, 81)
        Me.lblHead.TabIndex = 3
        Me.lblHead.Text = "lblHead"
        '
        'lblLog
        '
        Me.lblLog.BackColor = System.Drawing.SystemColors.Window
        Me.lblLog.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLog.Location = New System.Drawing.Point(0, 10)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLog.Size = New System.Drawing.Size(284, 275)
        Me.lblLog.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.BefButton)
        Me.Panel1.Controls.Add(Me.BefSchließen)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(10, 386)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(284, 25)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.lblLog)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(10, 91)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 10, 0, 10)
        Me.Panel2.Size = New System.Drawing.Size(284, 295)
        Me.Panel2.TabIndex = 5
        '
        'FrmEht
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BefSchließen
        Me.ClientSize = New System.Drawing.Size(304, 421)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblHead)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEht"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EHT30-Auslesung"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
#End Region
End Class
