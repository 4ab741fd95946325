<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommLog
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtTrace = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BefLöschen = New System.Windows.Forms.Button()
        Me.BefSchließen = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTrace
        '
        Me.txtTrace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTrace.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtTrace.Multiline = True
        Me.txtTrace.Name = "txtTrace"
        Me.txtTrace.ReadOnly = True
        Me.txtTrace.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTrace.WordWrap = False
        Me.txtTrace.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BefLöschen)
        Me.Panel1.Controls.Add(Me.BefSchließen)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 44)
        '
        'BefLöschen
        '
        Me.BefLöschen.Location = New System.Drawing.Point(8, 8)
        Me.BefLöschen.Name = "BefLöschen"
        Me.BefLöschen.Size = New System.Drawing.Size(110, 28)
        Me.BefLöschen.TabIndex = 1
        Me.BefLöschen.Text = "Löschen"
        '
        'BefSchließen
        '
        Me.BefSchließen.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BefSchließen.Location = New System.Drawing.Point(522, 8)
        Me.BefSchließen.Name = "BefSchließen"
        Me.BefSchließen.Size = New System.Drawing.Size(110, 28)
        Me.BefSchließen.TabIndex = 2
        Me.BefSchließen.Text = "Schließen"
        '
        'frmCommLog
        '
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.txtTrace)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmCommLog"
        Me.Text = "Kommunikation"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtTrace As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BefLöschen As System.Windows.Forms.Button
    Friend WithEvents BefSchließen As System.Windows.Forms.Button
End Class
