Namespace Global.MoTe
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrCtrl_Zeitraum
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dtpZeitEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpZeitBeg = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CmdDatumInit = New System.Windows.Forms.Button()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dtpZeitEnd)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.dtpZeitBeg)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.Panel3.Size = New System.Drawing.Size(424, 40)
        Me.Panel3.TabIndex = 21
        '
        'dtpZeitEnd
        '
        Me.dtpZeitEnd.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtpZeitEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZeitEnd.Location = New System.Drawing.Point(208, 10)
        Me.dtpZeitEnd.MinDate = New Date(1999, 1, 1, 0, 0, 0, 0)
        Me.dtpZeitEnd.Name = "dtpZeitEnd"
        Me.dtpZeitEnd.Size = New System.Drawing.Size(85, 20)
        Me.dtpZeitEnd.TabIndex = 5
        Me.dtpZeitEnd.Value = New Date(1999, 1, 1, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(164, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(10, 0, 10, 10)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(44, 30)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "bis"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpZeitBeg
        '
        Me.dtpZeitBeg.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtpZeitBeg.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZeitBeg.Location = New System.Drawing.Point(79, 10)
        Me.dtpZeitBeg.MinDate = New Date(1999, 1, 1, 0, 0, 0, 0)
        Me.dtpZeitBeg.Name = "dtpZeitBeg"
        Me.dtpZeitBeg.Size = New System.Drawing.Size(85, 20)
        Me.dtpZeitBeg.TabIndex = 4
        Me.dtpZeitBeg.Value = New Date(1999, 1, 1, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(30, 0, 10, 10)
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(79, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "vom"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.CmdDatumInit)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(80, 0, 10, 5)
        Me.Panel2.Size = New System.Drawing.Size(424, 40)
        Me.Panel2.TabIndex = 22
        '
        'CmdDatumInit
        '
        Me.CmdDatumInit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDatumInit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDatumInit.Dock = System.Windows.Forms.DockStyle.Left
        Me.CmdDatumInit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDatumInit.Location = New System.Drawing.Point(80, 0)
        Me.CmdDatumInit.Name = "CmdDatumInit"
        Me.CmdDatumInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDatumInit.Size = New System.Drawing.Size(213, 35)
        Me.CmdDatumInit.TabIndex = 17
        Me.CmdDatumInit.Text = "Standardwerte setzen"
        Me.CmdDatumInit.UseVisualStyleBackColor = False
        '
        'UsrCtrl_Zeitraum
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "UsrCtrl_Zeitraum"
        Me.Size = New System.Drawing.Size(424, 88)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dtpZeitEnd As System.Windows.Forms.DateTimePicker
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpZeitBeg As System.Windows.Forms.DateTimePicker
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents CmdDatumInit As System.Windows.Forms.Button
End Class
End Namespace
