<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPeriode
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents BefAbbrechen As System.Windows.Forms.Button
    Public WithEvents _PMin_5 As System.Windows.Forms.TextBox
    Public WithEvents _PStd_5 As System.Windows.Forms.TextBox
    Public WithEvents _PTag_5 As System.Windows.Forms.TextBox
    Public WithEvents _OptMark_5 As System.Windows.Forms.RadioButton
    Public WithEvents _OptAlle_5 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame2_5 As System.Windows.Forms.GroupBox
    Public WithEvents _Label3_5 As System.Windows.Forms.Label
    Public WithEvents _Label2_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Frame1_5 As System.Windows.Forms.GroupBox
    Public WithEvents _OptAlle_4 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMark_4 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame2_4 As System.Windows.Forms.GroupBox
    Public WithEvents _PTag_4 As System.Windows.Forms.TextBox
    Public WithEvents _PStd_4 As System.Windows.Forms.TextBox
    Public WithEvents _PMin_4 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label2_4 As System.Windows.Forms.Label
    Public WithEvents _Label3_4 As System.Windows.Forms.Label
    Public WithEvents _Frame1_4 As System.Windows.Forms.GroupBox
    Public WithEvents _OptAlle_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMark_3 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame2_3 As System.Windows.Forms.GroupBox
    Public WithEvents _PTag_3 As System.Windows.Forms.TextBox
    Public WithEvents _PStd_3 As System.Windows.Forms.TextBox
    Public WithEvents _PMin_3 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label2_3 As System.Windows.Forms.Label
    Public WithEvents _Label3_3 As System.Windows.Forms.Label
    Public WithEvents _Frame1_3 As System.Windows.Forms.GroupBox
    Public WithEvents _OptAlle_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMark_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame2_2 As System.Windows.Forms.GroupBox
    Public WithEvents _PTag_2 As System.Windows.Forms.TextBox
    Public WithEvents _PStd_2 As System.Windows.Forms.TextBox
    Public WithEvents _PMin_2 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label2_2 As System.Windows.Forms.Label
    Public WithEvents _Label3_2 As System.Windows.Forms.Label
    Public WithEvents _Frame1_2 As System.Windows.Forms.GroupBox
    Public WithEvents _OptAlle_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMark_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame2_1 As System.Windows.Forms.GroupBox
    Public WithEvents _PTag_1 As System.Windows.Forms.TextBox
    Public WithEvents _PStd_1 As System.Windows.Forms.TextBox
    Public WithEvents _PMin_1 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label2_1 As System.Windows.Forms.Label
    Public WithEvents _Label3_1 As System.Windows.Forms.Label
    Public WithEvents _Frame1_1 As System.Windows.Forms.GroupBox
    Public WithEvents _PMin_0 As System.Windows.Forms.TextBox
    Public WithEvents _PStd_0 As System.Windows.Forms.TextBox
    Public WithEvents _PTag_0 As System.Windows.Forms.TextBox
    Public WithEvents _OptMark_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptAlle_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Label3_0 As System.Windows.Forms.Label
    Public WithEvents _Label2_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Frame1_0 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BefAbbrechen = New System.Windows.Forms.Button()
        Me._Frame1_5 = New System.Windows.Forms.GroupBox()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me._PMin_5 = New System.Windows.Forms.TextBox()
        Me._Label3_5 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me._PStd_5 = New System.Windows.Forms.TextBox()
        Me._Label2_5 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me._PTag_5 = New System.Windows.Forms.TextBox()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Frame2_5 = New System.Windows.Forms.GroupBox()
        Me._OptMark_5 = New System.Windows.Forms.RadioButton()
        Me._OptAlle_5 = New System.Windows.Forms.RadioButton()
        Me._Frame1_4 = New System.Windows.Forms.GroupBox()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me._PMin_4 = New System.Windows.Forms.TextBox()
        Me._Label3_4 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me._PStd_4 = New System.Windows.Forms.TextBox()
        Me._Label2_4 = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me._PTag_4 = New System.Windows.Forms.TextBox()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Frame2_4 = New System.Windows.Forms.GroupBox()
        Me._OptAlle_4 = New System.Windows.Forms.RadioButton()
        Me._OptMark_4 = New System.Windows.Forms.RadioButton()
        Me._Frame1_3 = New System.Windows.Forms.GroupBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me._PMin_3 = New System.Windows.Forms.TextBox()
        Me._Label3_3 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me._PStd_3 = New System.Windows.Forms.TextBox()
        Me._Label2_3 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me._PTag_3 = New System.Windows.Forms.TextBox()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Frame2_3 = New System.Windows.Forms.GroupBox()
        Me._OptAlle_3 = New System.Windows.Forms.RadioButton()
        Me._OptMark_3 = New System.Windows.Forms.RadioButton()
        Me._Frame1_2 = New System.Windows.Forms.GroupBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me._PMin_2 = New System.Windows.Forms.TextBox()
        Me._Label3_2 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me._PStd_2 = New System.Windows.Forms.TextBox()
        Me._Label2_2 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me._PTag_2 = New System.Windows.Forms.TextBox()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Frame2_2 = New System.Windows.Forms.GroupBox()
        Me._OptAlle_2 = New System.Windows.Forms.RadioButton()
        Me._OptMark_2 = New System.Windows.Forms.RadioButton()
        Me._Frame1_1 = New System.Windows.Forms.GroupBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me._PMin_1 = New System.Windows.Forms.TextBox()
        Me._Label3_1 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me._PStd_1 = New System.Windows.Forms.TextBox()
        Me._Label2_1 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me._PTag_1 = New System.Windows.Forms.TextBox()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Frame2_1 = New System.Windows.Forms.GroupBox()
        Me._OptAlle_1 = New System.Windows.Forms.RadioButton()
        Me._OptMark_1 = New System.Windows.Forms.RadioButton()
        Me._Frame1_0 = New System.Windows.Forms.GroupBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me._PMin_0 = New System.Windows.Forms.TextBox()
        Me._Label3_0 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me._PStd_0 = New System.Windows.Forms.TextBox()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me._PTag_0 = New System.Windows.Forms.TextBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me._Frame2_0 = New System.Windows.Forms.GroupBox()
        Me._OptMark_0 = New System.Windows.Forms.RadioButton()
        Me._OptAlle_0 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BefSpeichern = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me._Frame1_5.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me._Frame2_5.SuspendLayout()
        Me._Frame1_4.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me._Frame2_4.SuspendLayout()
        Me._Frame1_3.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me._Frame2_3.SuspendLayout()
        Me._Frame1_2.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me._Frame2_2.SuspendLayout()
        Me._Frame1_1.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me._Frame2_1.SuspendLayout()
        Me._Frame1_0.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me._Frame2_0.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'BefAbbrechen
        '
        Me.BefAbbrechen.BackColor = System.Drawing.SystemColors.Control
        Me.BefAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefAbbrechen.Dock = System.Windows.Forms.DockStyle.Right
        Me.BefAbbrechen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefAbbrechen.Location = New System.Drawing.Point(221, 0)
        Me.BefAbbrechen.Name = "BefAbbrechen"
        Me.BefAbbrechen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefAbbrechen.Size = New System.Drawing.Size(223, 27)
        Me.BefAbbrechen.TabIndex = 2
        Me.BefAbbrechen.Text = "Abbrechen"
        Me.BefAbbrechen.UseVisualStyleBackColor = False
        '
        '_Frame1_5
        '
        Me._Frame1_5.Controls.Add(Me.Panel26)
        Me._Frame1_5.Controls.Add(Me.Panel25)
        Me._Frame1_5.Controls.Add(Me.Panel24)
        Me._Frame1_5.Controls.Add(Me._Frame2_5)
        Me._Frame1_5.Dock = System.Windows.Forms.DockStyle.Top
        Me._Frame1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_5.Location = New System.Drawing.Point(0, 5)
        Me._Frame1_5.Name = "_Frame1_5"
        Me._Frame1_5.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
        Me._Frame1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_5.Size = New System.Drawing.Size(444, 57)
        Me._Frame1_5.TabIndex = 50
        Me._Frame1_5.TabStop = False
        Me._Frame1_5.Text = "6. Abrufzeitpunkt"
        '
        'Panel26
        '
        Me.Panel26.AutoSize = True
        Me.Panel26.BackColor = System.Drawing.Color.Transparent
        Me.Panel26.Controls.Add(Me._PMin_5)
        Me.Panel26.Controls.Add(Me._Label3_5)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel26.Location = New System.Drawing.Point(184, 13)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel26.Size = New System.Drawing.Size(97, 39)
        Me.Panel26.TabIndex = 2
        '
        '_PMin_5
        '
        Me._PMin_5.AcceptsReturn = True
        Me._PMin_5.BackColor = System.Drawing.SystemColors.Window
        Me._PMin_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PMin_5.Dock = System.Windows.Forms.DockStyle.Left
        Me._PMin_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PMin_5.Location = New System.Drawing.Point(56, 12)
        Me._PMin_5.MaxLength = 0
        Me._PMin_5.Name = "_PMin_5"
        Me._PMin_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PMin_5.Size = New System.Drawing.Size(33, 20)
        Me._PMin_5.TabIndex = 54
        Me._PMin_5.Text = "99"
        '
        '_Label3_5
        '
        Me._Label3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_5.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label3_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_5.Location = New System.Drawing.Point(8, 12)
        Me._Label3_5.Name = "_Label3_5"
        Me._Label3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_5.Size = New System.Drawing.Size(48, 19)
        Me._Label3_5.TabIndex = 59
        Me._Label3_5.Text = "Minute:"
        Me._Label3_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel25
        '
        Me.Panel25.AutoSize = True
        Me.Panel25.BackColor = System.Drawing.Color.Transparent
        Me.Panel25.Controls.Add(Me._PStd_5)
        Me.Panel25.Controls.Add(Me._Label2_5)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel25.Location = New System.Drawing.Point(87, 13)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel25.Size = New System.Drawing.Size(97, 39)
        Me.Panel25.TabIndex = 1
        '
        '_PStd_5
        '
        Me._PStd_5.AcceptsReturn = True
        Me._PStd_5.BackColor = System.Drawing.SystemColors.Window
        Me._PStd_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PStd_5.Dock = System.Windows.Forms.DockStyle.Left
        Me._PStd_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PStd_5.Location = New System.Drawing.Point(56, 12)
        Me._PStd_5.MaxLength = 0
        Me._PStd_5.Name = "_PStd_5"
        Me._PStd_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PStd_5.Size = New System.Drawing.Size(33, 20)
        Me._PStd_5.TabIndex = 53
        Me._PStd_5.Text = "99"
        '
        '_Label2_5
        '
        Me._Label2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_5.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label2_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_5.Location = New System.Drawing.Point(8, 12)
        Me._Label2_5.Name = "_Label2_5"
        Me._Label2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_5.Size = New System.Drawing.Size(48, 19)
        Me._Label2_5.TabIndex = 58
        Me._Label2_5.Text = "Stunde:"
        Me._Label2_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel24
        '
        Me.Panel24.AutoSize = True
        Me.Panel24.BackColor = System.Drawing.Color.Transparent
        Me.Panel24.Controls.Add(Me._PTag_5)
        Me.Panel24.Controls.Add(Me._Label1_5)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel24.Location = New System.Drawing.Point(5, 13)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel24.Size = New System.Drawing.Size(82, 39)
        Me.Panel24.TabIndex = 0
        '
        '_PTag_5
        '
        Me._PTag_5.AcceptsReturn = True
        Me._PTag_5.BackColor = System.Drawing.SystemColors.Window
        Me._PTag_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PTag_5.Dock = System.Windows.Forms.DockStyle.Left
        Me._PTag_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PTag_5.Location = New System.Drawing.Point(41, 12)
        Me._PTag_5.MaxLength = 0
        Me._PTag_5.Name = "_PTag_5"
        Me._PTag_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PTag_5.Size = New System.Drawing.Size(33, 20)
        Me._PTag_5.TabIndex = 52
        Me._PTag_5.Text = "99"
        '
        '_Label1_5
        '
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.Location = New System.Drawing.Point(8, 12)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(33, 19)
        Me._Label1_5.TabIndex = 57
        Me._Label1_5.Text = "Tag:"
        Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Frame2_5
        '
        Me._Frame2_5.Controls.Add(Me._OptMark_5)
        Me._Frame2_5.Controls.Add(Me._OptAlle_5)
        Me._Frame2_5.Dock = System.Windows.Forms.DockStyle.Right
        Me._Frame2_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_5.Location = New System.Drawing.Point(294, 13)
        Me._Frame2_5.Name = "_Frame2_5"
        Me._Frame2_5.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me._Frame2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_5.Size = New System.Drawing.Size(145, 39)
        Me._Frame2_5.TabIndex = 51
        Me._Frame2_5.TabStop = False
        Me._Frame2_5.Text = "Welche Stationen"
        '
        '_OptMark_5
        '
        Me._OptMark_5.AutoSize = True
        Me._OptMark_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMark_5.Dock = System.Windows.Forms.DockStyle.Right
        Me._OptMark_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMark_5.Location = New System.Drawing.Point(67, 13)
        Me._OptMark_5.Name = "_OptMark_5"
        Me._OptMark_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMark_5.Size = New System.Drawing.Size(68, 26)
        Me._OptMark_5.TabIndex = 56
        Me._OptMark_5.TabStop = True
        Me._OptMark_5.Text = "markierte"
        Me._OptMark_5.UseVisualStyleBackColor = False
        '
        '_OptAlle_5
        '
        Me._OptAlle_5.AutoSize = True
        Me._OptAlle_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAlle_5.Dock = System.Windows.Forms.DockStyle.Left
        Me._OptAlle_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAlle_5.Location = New System.Drawing.Point(10, 13)
        Me._OptAlle_5.Name = "_OptAlle_5"
        Me._OptAlle_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAlle_5.Size = New System.Drawing.Size(41, 26)
        Me._OptAlle_5.TabIndex = 55
        Me._OptAlle_5.TabStop = True
        Me._OptAlle_5.Text = "alle"
        Me._OptAlle_5.UseVisualStyleBackColor = False
        '
        '_Frame1_4
        '
        Me._Frame1_4.Controls.Add(Me.Panel23)
        Me._Frame1_4.Controls.Add(Me.Panel22)
        Me._Frame1_4.Controls.Add(Me.Panel21)
        Me._Frame1_4.Controls.Add(Me._Frame2_4)
        Me._Frame1_4.Dock = System.Windows.Forms.DockStyle.Top
        Me._Frame1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_4.Location = New System.Drawing.Point(0, 5)
        Me._Frame1_4.Name = "_Frame1_4"
        Me._Frame1_4.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
        Me._Frame1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_4.Size = New System.Drawing.Size(444, 57)
        Me._Frame1_4.TabIndex = 40
        Me._Frame1_4.TabStop = False
        Me._Frame1_4.Text = "5. Abrufzeitpunkt"
        '
        'Panel23
        '
        Me.Panel23.AutoSize = True
        Me.Panel23.BackColor = System.Drawing.Color.Transparent
        Me.Panel23.Controls.Add(Me._PMin_4)
        Me.Panel23.Controls.Add(Me._Label3_4)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel23.Location = New System.Drawing.Point(184, 13)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel23.Size = New System.Drawing.Size(97, 39)
        Me.Panel23.TabIndex = 2
        '
        '_PMin_4
        '
        Me._PMin_4.AcceptsReturn = True
        Me._PMin_4.BackColor = System.Drawing.SystemColors.Window
        Me._PMin_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PMin_4.Dock = System.Windows.Forms.DockStyle.Left
        Me._PMin_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PMin_4.Location = New System.Drawing.Point(56, 12)
        Me._PMin_4.MaxLength = 0
        Me._PMin_4.Name = "_PMin_4"
        Me._PMin_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PMin_4.Size = New System.Drawing.Size(33, 20)
        Me._PMin_4.TabIndex = 43
        Me._PMin_4.Text = "99"
        '
        '_Label3_4
        '
        Me._Label3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_4.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label3_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_4.Location = New System.Drawing.Point(8, 12)
        Me._Label3_4.Name = "_Label3_4"
        Me._Label3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_4.Size = New System.Drawing.Size(48, 19)
        Me._Label3_4.TabIndex = 47
        Me._Label3_4.Text = "Minute:"
        Me._Label3_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel22
        '
        Me.Panel22.AutoSize = True
        Me.Panel22.BackColor = System.Drawing.Color.Transparent
        Me.Panel22.Controls.Add(Me._PStd_4)
        Me.Panel22.Controls.Add(Me._Label2_4)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel22.Location = New System.Drawing.Point(87, 13)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel22.Size = New System.Drawing.Size(97, 39)
        Me.Panel22.TabIndex = 1
        '
        '_PStd_4
        '
        Me._PStd_4.AcceptsReturn = True
        Me._PStd_4.BackColor = System.Drawing.SystemColors.Window
        Me._PStd_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PStd_4.Dock = System.Windows.Forms.DockStyle.Left
        Me._PStd_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PStd_4.Location = New System.Drawing.Point(56, 12)
        Me._PStd_4.MaxLength = 0
        Me._PStd_4.Name = "_PStd_4"
        Me._PStd_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PStd_4.Size = New System.Drawing.Size(33, 20)
        Me._PStd_4.TabIndex = 42
        Me._PStd_4.Text = "99"
        '
        '_Label2_4
        '
        Me._Label2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_4.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_4.Location = New System.Drawing.Point(8, 12)
        Me._Label2_4.Name = "_Label2_4"
        Me._Label2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_4.Size = New System.Drawing.Size(48, 19)
        Me._Label2_4.TabIndex = 48
        Me._Label2_4.Text = "Stunde:"
        Me._Label2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel21
        '
        Me.Panel21.AutoSize = True
        Me.Panel21.BackColor = System.Drawing.Color.Transparent
        Me.Panel21.Controls.Add(Me._PTag_4)
        Me.Panel21.Controls.Add(Me._Label1_4)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel21.Location = New System.Drawing.Point(5, 13)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel21.Size = New System.Drawing.Size(82, 39)
        Me.Panel21.TabIndex = 0
        '
        '_PTag_4
        '
        Me._PTag_4.AcceptsReturn = True
        Me._PTag_4.BackColor = System.Drawing.SystemColors.Window
        Me._PTag_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PTag_4.Dock = System.Windows.Forms.DockStyle.Left
        Me._PTag_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PTag_4.Location = New System.Drawing.Point(41, 12)
        Me._PTag_4.MaxLength = 0
        Me._PTag_4.Name = "_PTag_4"
        Me._PTag_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PTag_4.Size = New System.Drawing.Size(33, 20)
        Me._PTag_4.TabIndex = 41
        Me._PTag_4.Text = "99"
        '
        '_Label1_4
        '
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(8, 12)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(33, 19)
        Me._Label1_4.TabIndex = 49
        Me._Label1_4.Text = "Tag:"
        Me._Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Frame2_4
        '
        Me._Frame2_4.Controls.Add(Me._OptAlle_4)
        Me._Frame2_4.Controls.Add(Me._OptMark_4)
        Me._Frame2_4.Dock = System.Windows.Forms.DockStyle.Right
        Me._Frame2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_4.Location = New System.Drawing.Point(294, 13)
        Me._Frame2_4.Name = "_Frame2_4"
        Me._Frame2_4.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me._Frame2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_4.Size = New System.Drawing.Size(145, 39)
        Me._Frame2_4.TabIndex = 44
        Me._Frame2_4.TabStop = False
        Me._Frame2_4.Text = "Welche Stationen"
        '
        '_OptAlle_4
        '
        Me._OptAlle_4.AutoSize = True
        Me._OptAlle_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAlle_4.Dock = System.Windows.Forms.DockStyle.Left
        Me._OptAlle_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAlle_4.Location = New System.Drawing.Point(10, 13)
        Me._OptAlle_4.Name = "_OptAlle_4"
        Me._OptAlle_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAlle_4.Size = New System.Drawing.Size(41, 26)
        Me._OptAlle_4.TabIndex = 45
        Me._OptAlle_4.TabStop = True
        Me._OptAlle_4.Text = "alle"
        Me._OptAlle_4.UseVisualStyleBackColor = False
        '
        '_OptMark_4
        '
        Me._OptMark_4.AutoSize = True
        Me._OptMark_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMark_4.Dock = System.Windows.Forms.DockStyle.Right
        Me._OptMark_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMark_4.Location = New System.Drawing.Point(67, 13)
        Me._OptMark_4.Name = "_OptMark_4"
        Me._OptMark_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMark_4.Size = New System.Drawing.Size(68, 26)
        Me._OptMark_4.TabIndex = 46
        Me._OptMark_4.TabStop = True
        Me._OptMark_4.Text = "markierte"
        Me._OptMark_4.UseVisualStyleBackColor = False
        '
        '_Frame1_3
        '
        Me._Frame1_3.Controls.Add(Me.Panel20)
        Me._Frame1_3.Controls.Add(Me.Panel19)
        Me._Frame1_3.Controls.Add(Me.Panel18)
        Me._Frame1_3.Controls.Add(Me._Frame2_3)
        Me._Frame1_3.Dock = System.Windows.Forms.DockStyle.Top
        Me._Frame1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_3.Location = New System.Drawing.Point(0, 5)
        Me._Frame1_3.Name = "_Frame1_3"
        Me._Frame1_3.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
        Me._Frame1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_3.Size = New System.Drawing.Size(444, 57)
        Me._Frame1_3.TabIndex = 30
        Me._Frame1_3.TabStop = False
        Me._Frame1_3.Text = "4. Abrufzeitpunkt"
        '
        'Panel20
        '
        Me.Panel20.AutoSize = True
        Me.Panel20.BackColor = System.Drawing.Color.Transparent
        Me.Panel20.Controls.Add(Me._PMin_3)
        Me.Panel20.Controls.Add(Me._Label3_3)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel20.Location = New System.Drawing.Point(184, 13)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel20.Size = New System.Drawing.Size(97, 39)
        Me.Panel20.TabIndex = 2
        '
        '_PMin_3
        '
        Me._PMin_3.AcceptsReturn = True
        Me._PMin_3.BackColor = System.Drawing.SystemColors.Window
        Me._PMin_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PMin_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._PMin_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PMin_3.Location = New System.Drawing.Point(56, 12)
        Me._PMin_3.MaxLength = 0
        Me._PMin_3.Name = "_PMin_3"
        Me._PMin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PMin_3.Size = New System.Drawing.Size(33, 20)
        Me._PMin_3.TabIndex = 33
        Me._PMin_3.Text = "99"
        '
        '_Label3_3
        '
        Me._Label3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_3.Location = New System.Drawing.Point(8, 12)
        Me._Label3_3.Name = "_Label3_3"
        Me._Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_3.Size = New System.Drawing.Size(48, 19)
        Me._Label3_3.TabIndex = 37
        Me._Label3_3.Text = "Minute:"
        Me._Label3_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel19
        '
        Me.Panel19.AutoSize = True
        Me.Panel19.BackColor = System.Drawing.Color.Transparent
        Me.Panel19.Controls.Add(Me._PStd_3)
        Me.Panel19.Controls.Add(Me._Label2_3)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel19.Location = New System.Drawing.Point(87, 13)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel19.Size = New System.Drawing.Size(97, 39)
        Me.Panel19.TabIndex = 1
        '
        '_PStd_3
        '
        Me._PStd_3.AcceptsReturn = True
        Me._PStd_3.BackColor = System.Drawing.SystemColors.Window
        Me._PStd_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PStd_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._PStd_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PStd_3.Location = New System.Drawing.Point(56, 12)
        Me._PStd_3.MaxLength = 0
        Me._PStd_3.Name = "_PStd_3"
        Me._PStd_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PStd_3.Size = New System.Drawing.Size(33, 20)
        Me._PStd_3.TabIndex = 32
        Me._PStd_3.Text = "99"
        '
        '_Label2_3
        '
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_3.Location = New System.Drawing.Point(8, 12)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(48, 19)
        Me._Label2_3.TabIndex = 38
        Me._Label2_3.Text = "Stunde:"
        Me._Label2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel18
        '
        Me.Panel18.AutoSize = True
        Me.Panel18.BackColor = System.Drawing.Color.Transparent
        Me.Panel18.Controls.Add(Me._PTag_3)
        Me.Panel18.Controls.Add(Me._Label1_3)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel18.Location = New System.Drawing.Point(5, 13)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel18.Size = New System.Drawing.Size(82, 39)
        Me.Panel18.TabIndex = 0
        '
        '_PTag_3
        '
        Me._PTag_3.AcceptsReturn = True
        Me._PTag_3.BackColor = System.Drawing.SystemColors.Window
        Me._PTag_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PTag_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._PTag_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PTag_3.Location = New System.Drawing.Point(41, 12)
        Me._PTag_3.MaxLength = 0
        Me._PTag_3.Name = "_PTag_3"
        Me._PTag_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PTag_3.Size = New System.Drawing.Size(33, 20)
        Me._PTag_3.TabIndex = 31
        Me._PTag_3.Text = "99"
        '
        '_Label1_3
        '
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(8, 12)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(33, 19)
        Me._Label1_3.TabIndex = 39
        Me._Label1_3.Text = "Tag:"
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Frame2_3
        '
        Me._Frame2_3.Controls.Add(Me._OptAlle_3)
        Me._Frame2_3.Controls.Add(Me._OptMark_3)
        Me._Frame2_3.Dock = System.Windows.Forms.DockStyle.Right
        Me._Frame2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_3.Location = New System.Drawing.Point(294, 13)
        Me._Frame2_3.Name = "_Frame2_3"
        Me._Frame2_3.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me._Frame2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_3.Size = New System.Drawing.Size(145, 39)
        Me._Frame2_3.TabIndex = 34
        Me._Frame2_3.TabStop = False
        Me._Frame2_3.Text = "Welche Stationen"
        '
        '_OptAlle_3
        '
        Me._OptAlle_3.AutoSize = True
        Me._OptAlle_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAlle_3.Dock = System.Windows.Forms.DockStyle.Left
        Me._OptAlle_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAlle_3.Location = New System.Drawing.Point(10, 13)
        Me._OptAlle_3.Name = "_OptAlle_3"
        Me._OptAlle_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAlle_3.Size = New System.Drawing.Size(41, 26)
        Me._OptAlle_3.TabIndex = 35
        Me._OptAlle_3.TabStop = True
        Me._OptAlle_3.Text = "alle"
        Me._OptAlle_3.UseVisualStyleBackColor = False
        '
        '_OptMark_3
        '
        Me._OptMark_3.AutoSize = True
        Me._OptMark_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMark_3.Dock = System.Windows.Forms.DockStyle.Right
        Me._OptMark_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMark_3.Location = New System.Drawing.Point(67, 13)
        Me._OptMark_3.Name = "_OptMark_3"
        Me._OptMark_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMark_3.Size = New System.Drawing.Size(68, 26)
        Me._OptMark_3.TabIndex = 36
        Me._OptMark_3.TabStop = True
        Me._OptMark_3.Text = "markierte"
        Me._OptMark_3.UseVisualStyleBackColor = False
        '
        '_Frame1_2
        '
        Me._Frame1_2.Controls.Add(Me.Panel17)
        Me._Frame1_2.Controls.Add(Me.Panel16)
        Me._Frame1_2.Controls.Add(Me.Panel15)
        Me._Frame1_2.Controls.Add(Me._Frame2_2)
        Me._Frame1_2.Dock = System.Windows.Forms.DockStyle.Top
        Me._Frame1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_2.Location = New System.Drawing.Point(0, 5)
        Me._Frame1_2.Name = "_Frame1_2"
        Me._Frame1_2.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
        Me._Frame1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_2.Size = New System.Drawing.Size(444, 57)
        Me._Frame1_2.TabIndex = 20
        Me._Frame1_2.TabStop = False
        Me._Frame1_2.Text = "3. Abrufzeitpunkt"
        '
        'Panel17
        '
        Me.Panel17.AutoSize = True
        Me.Panel17.BackColor = System.Drawing.Color.Transparent
        Me.Panel17.Controls.Add(Me._PMin_2)
        Me.Panel17.Controls.Add(Me._Label3_2)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel17.Location = New System.Drawing.Point(184, 13)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel17.Size = New System.Drawing.Size(97, 39)
        Me.Panel17.TabIndex = 2
        '
        '_PMin_2
        '
        Me._PMin_2.AcceptsReturn = True
        Me._PMin_2.BackColor = System.Drawing.SystemColors.Window
        Me._PMin_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PMin_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._PMin_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PMin_2.Location = New System.Drawing.Point(56, 12)
        Me._PMin_2.MaxLength = 0
        Me._PMin_2.Name = "_PMin_2"
        Me._PMin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PMin_2.Size = New System.Drawing.Size(33, 20)
        Me._PMin_2.TabIndex = 23
        Me._PMin_2.Text = "99"
        '
        '_Label3_2
        '
        Me._Label3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_2.Location = New System.Drawing.Point(8, 12)
        Me._Label3_2.Name = "_Label3_2"
        Me._Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_2.Size = New System.Drawing.Size(48, 19)
        Me._Label3_2.TabIndex = 27
        Me._Label3_2.Text = "Minute:"
        Me._Label3_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel16
        '
        Me.Panel16.AutoSize = True
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.Controls.Add(Me._PStd_2)
        Me.Panel16.Controls.Add(Me._Label2_2)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel16.Location = New System.Drawing.Point(87, 13)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel16.Size = New System.Drawing.Size(97, 39)
        Me.Panel16.TabIndex = 1
        '
        '_PStd_2
        '
        Me._PStd_2.AcceptsReturn = True
        Me._PStd_2.BackColor = System.Drawing.SystemColors.Window
        Me._PStd_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PStd_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._PStd_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PStd_2.Location = New System.Drawing.Point(56, 12)
        Me._PStd_2.MaxLength = 0
        Me._PStd_2.Name = "_PStd_2"
        Me._PStd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PStd_2.Size = New System.Drawing.Size(33, 20)
        Me._PStd_2.TabIndex = 22
        Me._PStd_2.Text = "99"
        '
        '_Label2_2
        '
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_2.Location = New System.Drawing.Point(8, 12)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(48, 19)
        Me._Label2_2.TabIndex = 28
        Me._Label2_2.Text = "Stunde:"
        Me._Label2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel15
        '
        Me.Panel15.AutoSize = True
        Me.Panel15.BackColor = System.Drawing.Color.Transparent
        Me.Panel15.Controls.Add(Me._PTag_2)
        Me.Panel15.Controls.Add(Me._Label1_2)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Location = New System.Drawing.Point(5, 13)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel15.Size = New System.Drawing.Size(82, 39)
        Me.Panel15.TabIndex = 0
        '
        '_PTag_2
        '
        Me._PTag_2.AcceptsReturn = True
        Me._PTag_2.BackColor = System.Drawing.SystemColors.Window
        Me._PTag_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PTag_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._PTag_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PTag_2.Location = New System.Drawing.Point(41, 12)
        Me._PTag_2.MaxLength = 0
        Me._PTag_2.Name = "_PTag_2"
        Me._PTag_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PTag_2.Size = New System.Drawing.Size(33, 20)
        Me._PTag_2.TabIndex = 21
        Me._PTag_2.Text = "99"
        '
        '_Label1_2
        '
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(8, 12)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(33, 19)
        Me._Label1_2.TabIndex = 29
        Me._Label1_2.Text = "Tag:"
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Frame2_2
        '
        Me._Frame2_2.Controls.Add(Me._OptAlle_2)
        Me._Frame2_2.Controls.Add(Me._OptMark_2)
        Me._Frame2_2.Dock = System.Windows.Forms.DockStyle.Right
        Me._Frame2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_2.Location = New System.Drawing.Point(294, 13)
        Me._Frame2_2.Name = "_Frame2_2"
        Me._Frame2_2.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me._Frame2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_2.Size = New System.Drawing.Size(145, 39)
        Me._Frame2_2.TabIndex = 26
        Me._Frame2_2.TabStop = False
        Me._Frame2_2.Text = "Welche Stationen"
        '
        '_OptAlle_2
        '
        Me._OptAlle_2.AutoSize = True
        Me._OptAlle_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAlle_2.Dock = System.Windows.Forms.DockStyle.Left
        Me._OptAlle_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAlle_2.Location = New System.Drawing.Point(10, 13)
        Me._OptAlle_2.Name = "_OptAlle_2"
        Me._OptAlle_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAlle_2.Size = New System.Drawing.Size(41, 26)
        Me._OptAlle_2.TabIndex = 24
        Me._OptAlle_2.TabStop = True
        Me._OptAlle_2.Text = "alle"
        Me._OptAlle_2.UseVisualStyleBackColor = False
        '
        '_OptMark_2
        '
        Me._OptMark_2.AutoSize = True
        Me._OptMark_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMark_2.Dock = System.Windows.Forms.DockStyle.Right
        Me._OptMark_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMark_2.Location = New System.Drawing.Point(67, 13)
        Me._OptMark_2.Name = "_OptMark_2"
        Me._OptMark_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMark_2.Size = New System.Drawing.Size(68, 26)
        Me._OptMark_2.TabIndex = 25
        Me._OptMark_2.TabStop = True
        Me._OptMark_2.Text = "markierte"
        Me._OptMark_2.UseVisualStyleBackColor = False
        '
        '_Frame1_1
        '
        Me._Frame1_1.Controls.Add(Me.Panel14)
        Me._Frame1_1.Controls.Add(Me.Panel13)
        Me._Frame1_1.Controls.Add(Me.Panel12)
        Me._Frame1_1.Controls.Add(Me._Frame2_1)
        Me._Frame1_1.Dock = System.Windows.Forms.DockStyle.Top
        Me._Frame1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_1.Location = New System.Drawing.Point(0, 5)
        Me._Frame1_1.Name = "_Frame1_1"
        Me._Frame1_1.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
        Me._Frame1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_1.Size = New System.Drawing.Size(444, 57)
        Me._Frame1_1.TabIndex = 10
        Me._Frame1_1.TabStop = False
        Me._Frame1_1.Text = "2. Abrufzeitpunkt"
        '
        'Panel14
        '
        Me.Panel14.AutoSize = True
        Me.Panel14.BackColor = System.Drawing.Color.Transparent
        Me.Panel14.Controls.Add(Me._PMin_1)
        Me.Panel14.Controls.Add(Me._Label3_1)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.Location = New System.Drawing.Point(184, 13)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel14.Size = New System.Drawing.Size(97, 39)
        Me.Panel14.TabIndex = 2
        '
        '_PMin_1
        '
        Me._PMin_1.AcceptsReturn = True
        Me._PMin_1.BackColor = System.Drawing.SystemColors.Window
        Me._PMin_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PMin_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._PMin_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PMin_1.Location = New System.Drawing.Point(56, 12)
        Me._PMin_1.MaxLength = 0
        Me._PMin_1.Name = "_PMin_1"
        Me._PMin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PMin_1.Size = New System.Drawing.Size(33, 20)
        Me._PMin_1.TabIndex = 13
        Me._PMin_1.Text = "99"
        '
        '_Label3_1
        '
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_1.Location = New System.Drawing.Point(8, 12)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(48, 19)
        Me._Label3_1.TabIndex = 17
        Me._Label3_1.Text = "Minute:"
        Me._Label3_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel13
        '
        Me.Panel13.AutoSize = True
        Me.Panel13.BackColor = System.Drawing.Color.Transparent
        Me.Panel13.Controls.Add(Me._PStd_1)
        Me.Panel13.Controls.Add(Me._Label2_1)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel13.Location = New System.Drawing.Point(87, 13)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel13.Size = New System.Drawing.Size(97, 39)
        Me.Panel13.TabIndex = 1
        '
        '_PStd_1
        '
        Me._PStd_1.AcceptsReturn = True
        Me._PStd_1.BackColor = System.Drawing.SystemColors.Window
        Me._PStd_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PStd_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._PStd_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PStd_1.Location = New System.Drawing.Point(56, 12)
        Me._PStd_1.MaxLength = 0
        Me._PStd_1.Name = "_PStd_1"
        Me._PStd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PStd_1.Size = New System.Drawing.Size(33, 20)
        Me._PStd_1.TabIndex = 12
        Me._PStd_1.Text = "99"
        '
        '_Label2_1
        '
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Location = New System.Drawing.Point(8, 12)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(48, 19)
        Me._Label2_1.TabIndex = 18
        Me._Label2_1.Text = "Stunde:"
        Me._Label2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel12
        '
        Me.Panel12.AutoSize = True
        Me.Panel12.BackColor = System.Drawing.Color.Transparent
        Me.Panel12.Controls.Add(Me._PTag_1)
        Me.Panel12.Controls.Add(Me._Label1_1)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.Location = New System.Drawing.Point(5, 13)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel12.Size = New System.Drawing.Size(82, 39)
        Me.Panel12.TabIndex = 0
        '
        '_PTag_1
        '
        Me._PTag_1.AcceptsReturn = True
        Me._PTag_1.BackColor = System.Drawing.SystemColors.Window
        Me._PTag_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PTag_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._PTag_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PTag_1.Location = New System.Drawing.Point(41, 12)
        Me._PTag_1.MaxLength = 0
        Me._PTag_1.Name = "_PTag_1"
        Me._PTag_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PTag_1.Size = New System.Drawing.Size(33, 20)
        Me._PTag_1.TabIndex = 11
        Me._PTag_1.Text = "99"
        '
        '_Label1_1
        '
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(8, 12)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(33, 19)
        Me._Label1_1.TabIndex = 19
        Me._Label1_1.Text = "Tag:"
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Frame2_1
        '
        Me._Frame2_1.Controls.Add(Me._OptAlle_1)
        Me._Frame2_1.Controls.Add(Me._OptMark_1)
        Me._Frame2_1.Dock = System.Windows.Forms.DockStyle.Right
        Me._Frame2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_1.Location = New System.Drawing.Point(294, 13)
        Me._Frame2_1.Name = "_Frame2_1"
        Me._Frame2_1.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me._Frame2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_1.Size = New System.Drawing.Size(145, 39)
        Me._Frame2_1.TabIndex = 16
        Me._Frame2_1.TabStop = False
        Me._Frame2_1.Text = "Welche Stationen"
        '
        '_OptAlle_1
        '
        Me._OptAlle_1.AutoSize = True
        Me._OptAlle_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAlle_1.Dock = System.Windows.Forms.DockStyle.Left
        Me._OptAlle_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAlle_1.Location = New System.Drawing.Point(10, 13)
        Me._OptAlle_1.Name = "_OptAlle_1"
        Me._OptAlle_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAlle_1.Size = New System.Drawing.Size(41, 26)
        Me._OptAlle_1.TabIndex = 14
        Me._OptAlle_1.TabStop = True
        Me._OptAlle_1.Text = "alle"
        Me._OptAlle_1.UseVisualStyleBackColor = False
        '
        '_OptMark_1
        '
        Me._OptMark_1.AutoSize = True
        Me._OptMark_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMark_1.Dock = System.Windows.Forms.DockStyle.Right
        Me._OptMark_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMark_1.Location = New System.Drawing.Point(67, 13)
        Me._OptMark_1.Name = "_OptMark_1"
        Me._OptMark_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMark_1.Size = New System.Drawing.Size(68, 26)
        Me._OptMark_1.TabIndex = 15
        Me._OptMark_1.TabStop = True
        Me._OptMark_1.Text = "markierte"
        Me._OptMark_1.UseVisualStyleBackColor = False
        '
        '_Frame1_0
        '
        Me._Frame1_0.Controls.Add(Me.Panel11)
        Me._Frame1_0.Controls.Add(Me.Panel10)
        Me._Frame1_0.Controls.Add(Me.Panel9)
        Me._Frame1_0.Controls.Add(Me._Frame2_0)
        Me._Frame1_0.Dock = System.Windows.Forms.DockStyle.Top
        Me._Frame1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_0.Location = New System.Drawing.Point(0, 0)
        Me._Frame1_0.Name = "_Frame1_0"
        Me._Frame1_0.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
        Me._Frame1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_0.Size = New System.Drawing.Size(444, 57)
        Me._Frame1_0.TabIndex = 0
        Me._Frame1_0.TabStop = False
        Me._Frame1_0.Text = "1. Abrufzeitpunkt"
        '
        'Panel11
        '
        Me.Panel11.AutoSize = True
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.Controls.Add(Me._PMin_0)
        Me.Panel11.Controls.Add(Me._Label3_0)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel11.Location = New System.Drawing.Point(184, 13)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel11.Size = New System.Drawing.Size(97, 39)
        Me.Panel11.TabIndex = 2
        '
        '_PMin_0
        '
        Me._PMin_0.AcceptsReturn = True
        Me._PMin_0.BackColor = System.Drawing.SystemColors.Window
        Me._PMin_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PMin_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._PMin_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PMin_0.Location = New System.Drawing.Point(56, 12)
        Me._PMin_0.MaxLength = 0
        Me._PMin_0.Name = "_PMin_0"
        Me._PMin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PMin_0.Size = New System.Drawing.Size(33, 20)
        Me._PMin_0.TabIndex = 7
        Me._PMin_0.Text = "99"
        '
        '_Label3_0
        '
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_0.Location = New System.Drawing.Point(8, 12)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(48, 19)
        Me._Label3_0.TabIndex = 3
        Me._Label3_0.Text = "Minute:"
        Me._Label3_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.AutoSize = True
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.Controls.Add(Me._PStd_0)
        Me.Panel10.Controls.Add(Me._Label2_0)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(87, 13)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel10.Size = New System.Drawing.Size(97, 39)
        Me.Panel10.TabIndex = 1
        '
        '_PStd_0
        '
        Me._PStd_0.AcceptsReturn = True
        Me._PStd_0.BackColor = System.Drawing.SystemColors.Window
        Me._PStd_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PStd_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._PStd_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PStd_0.Location = New System.Drawing.Point(56, 12)
        Me._PStd_0.MaxLength = 0
        Me._PStd_0.Name = "_PStd_0"
        Me._PStd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PStd_0.Size = New System.Drawing.Size(33, 20)
        Me._PStd_0.TabIndex = 6
        Me._PStd_0.Text = "99"
        '
        '_Label2_0
        '
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(8, 12)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(48, 19)
        Me._Label2_0.TabIndex = 2
        Me._Label2_0.Text = "Stunde:"
        Me._Label2_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.AutoSize = True
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Controls.Add(Me._PTag_0)
        Me.Panel9.Controls.Add(Me._Label1_0)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(5, 13)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Padding = New System.Windows.Forms.Padding(8, 12, 8, 8)
        Me.Panel9.Size = New System.Drawing.Size(82, 39)
        Me.Panel9.TabIndex = 0
        '
        '_PTag_0
        '
        Me._PTag_0.AcceptsReturn = True
        Me._PTag_0.BackColor = System.Drawing.SystemColors.Window
        Me._PTag_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._PTag_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._PTag_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PTag_0.Location = New System.Drawing.Point(41, 12)
        Me._PTag_0.MaxLength = 0
        Me._PTag_0.Name = "_PTag_0"
        Me._PTag_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PTag_0.Size = New System.Drawing.Size(33, 20)
        Me._PTag_0.TabIndex = 5
        Me._PTag_0.Text = "99"
        '
        '_Label1_0
        '
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(8, 12)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(33, 19)
        Me._Label1_0.TabIndex = 1
        Me._Label1_0.Text = "Tag:"
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Frame2_0
        '
        Me._Frame2_0.Controls.Add(Me._OptMark_0)
        Me._Frame2_0.Controls.Add(Me._OptAlle_0)
        Me._Frame2_0.Dock = System.Windows.Forms.DockStyle.Right
        Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_0.Location = New System.Drawing.Point(294, 13)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(145, 39)
        Me._Frame2_0.TabIndex = 4
        Me._Frame2_0.TabStop = False
        Me._Frame2_0.Text = "Welche Stationen"
        '
        '_OptMark_0
        '
        Me._OptMark_0.AutoSize = True
        Me._OptMark_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMark_0.Dock = System.Windows.Forms.DockStyle.Right
        Me._OptMark_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMark_0.Location = New System.Drawing.Point(67, 13)
        Me._OptMark_0.Name = "_OptMark_0"
        Me._OptMark_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMark_0.Size = New System.Drawing.Size(68, 26)
        Me._OptMark_0.TabIndex = 9
        Me._OptMark_0.TabStop = True
        Me._OptMark_0.Text = "markierte"
        Me._OptMark_0.UseVisualStyleBackColor = False
        '
        '_OptAlle_0
        '
        Me._OptAlle_0.AutoSize = True
        Me._OptAlle_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptAlle_0.Dock = System.Windows.Forms.DockStyle.Left
        Me._OptAlle_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptAlle_0.Location = New System.Drawing.Point(10, 13)
        Me._OptAlle_0.Name = "_OptAlle_0"
        Me._OptAlle_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptAlle_0.Size = New System.Drawing.Size(41, 26)
        Me._OptAlle_0.TabIndex = 8
        Me._OptAlle_0.TabStop = True
        Me._OptAlle_0.Text = "alle"
        Me._OptAlle_0.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.BefSpeichern)
        Me.Panel1.Controls.Add(Me.BefAbbrechen)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(10, 424)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(444, 27)
        Me.Panel1.TabIndex = 6
        '
        'BefSpeichern
        '
        Me.BefSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.BefSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.BefSpeichern.Dock = System.Windows.Forms.DockStyle.Left
        Me.BefSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BefSpeichern.Location = New System.Drawing.Point(0, 0)
        Me.BefSpeichern.Name = "BefSpeichern"
        Me.BefSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BefSpeichern.Size = New System.Drawing.Size(202, 27)
        Me.BefSpeichern.TabIndex = 3
        Me.BefSpeichern.Text = "Speichern"
        Me.BefSpeichern.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me._Frame1_5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(10, 340)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 10)
        Me.Panel3.Size = New System.Drawing.Size(444, 72)
        Me.Panel3.TabIndex = 5
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me._Frame1_4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(10, 273)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Panel4.Size = New System.Drawing.Size(444, 67)
        Me.Panel4.TabIndex = 4
        '
        'Panel5
        '
        Me.Panel5.AutoSize = True
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me._Frame1_3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(10, 206)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Panel5.Size = New System.Drawing.Size(444, 67)
        Me.Panel5.TabIndex = 3
        '
        'Panel6
        '
        Me.Panel6.AutoSize = True
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me._Frame1_2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(10, 139)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Panel6.Size = New System.Drawing.Size(444, 67)
        Me.Panel6.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.AutoSize = True
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me._Frame1_1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(10, 72)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Panel7.Size = New System.Drawing.Size(444, 67)
        Me.Panel7.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.AutoSize = True
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me._Frame1_0)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(10, 10)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Panel8.Size = New System.Drawing.Size(444, 62)
        Me.Panel8.TabIndex = 0
        '
        'FrmPeriode
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.BefAbbrechen
        Me.ClientSize = New System.Drawing.Size(464, 461)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel8)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPeriode"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Abruf periodisch"
        Me._Frame1_5.ResumeLayout(False)
        Me._Frame1_5.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me._Frame2_5.ResumeLayout(False)
        Me._Frame2_5.PerformLayout()
        Me._Frame1_4.ResumeLayout(False)
        Me._Frame1_4.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me._Frame2_4.ResumeLayout(False)
        Me._Frame2_4.PerformLayout()
        Me._Frame1_3.ResumeLayout(False)
        Me._Frame1_3.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me._Frame2_3.ResumeLayout(False)
        Me._Frame2_3.PerformLayout()
        Me._Frame1_2.ResumeLayout(False)
        Me._Frame1_2.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me._Frame2_2.ResumeLayout(False)
        Me._Frame2_2.PerformLayout()
        Me._Frame1_1.ResumeLayout(False)
        Me._Frame1_1.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me._Frame2_1.ResumeLayout(False)
        Me._Frame2_1.PerformLayout()
        Me._Frame1_0.ResumeLayout(False)
        Me._Frame1_0.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me._Frame2_0.ResumeLayout(False)
        Me._Frame2_0.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Public WithEvents BefSpeichern As System.Windows.Forms.Button
End Class
