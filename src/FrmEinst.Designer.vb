<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEinst
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitControls()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents tlpEinst As System.Windows.Forms.TableLayoutPanel
    Public WithEvents DPort As System.Windows.Forms.NumericUpDown
    Public WithEvents DBaud As System.Windows.Forms.ComboBox
    Public WithEvents DBlue As System.Windows.Forms.CheckBox
    Public WithEvents MPort As System.Windows.Forms.NumericUpDown
    Public WithEvents MIni1 As System.Windows.Forms.TextBox
    Public WithEvents MIni2 As System.Windows.Forms.TextBox
    Public WithEvents MTon As System.Windows.Forms.ComboBox
    Public WithEvents MAmt As System.Windows.Forms.TextBox
    Public WithEvents MTry As System.Windows.Forms.NumericUpDown
    Public WithEvents MWaitW As System.Windows.Forms.NumericUpDown
    Public WithEvents MWaitA As System.Windows.Forms.NumericUpDown
    Public WithEvents MEnde As System.Windows.Forms.ComboBox
    Public WithEvents ATgw As System.Windows.Forms.NumericUpDown
    Public WithEvents VDaten As System.Windows.Forms.TextBox
    Public WithEvents VExport As System.Windows.Forms.TextBox
    Public WithEvents VMeldung As System.Windows.Forms.TextBox
    Public WithEvents VAktuell As System.Windows.Forms.TextBox
    Public WithEvents VKunden As System.Windows.Forms.TextBox
    Public WithEvents VLeitr As System.Windows.Forms.TextBox
    Public WithEvents Namensgebung As System.Windows.Forms.ComboBox
    Public WithEvents AllgRoll As System.Windows.Forms.CheckBox
    Public WithEvents pnlButton As System.Windows.Forms.Panel
    Public WithEvents BefOK As System.Windows.Forms.Button
    Public WithEvents BefAbbrechen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tlpEinst = New System.Windows.Forms.TableLayoutPanel()
        Me.DPort = New System.Windows.Forms.NumericUpDown() With {.Minimum = 1, .Maximum = 99}
        Me.DBaud = New System.Windows.Forms.ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.DBlue = New System.Windows.Forms.CheckBox() With {.Text = "Bluetooth-Adapter"}
        Me.MPort = New System.Windows.Forms.NumericUpDown() With {.Minimum = 1, .Maximum = 99}
        Me.MIni1 = New System.Windows.Forms.TextBox()
        Me.MIni2 = New System.Windows.Forms.TextBox()
        Me.MTon = New System.Windows.Forms.ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.MTon.Items.AddRange(New Object() {"Impulswahl", "Modem-Vorgabe", "Tonwahl"})
        Me.MAmt = New System.Windows.Forms.TextBox()
        Me.MTry = New System.Windows.Forms.NumericUpDown() With {.Minimum = 1, .Maximum = 99}
        Me.MWaitW = New System.Windows.Forms.NumericUpDown() With {.Maximum = 3600}
        Me.MWaitA = New System.Windows.Forms.NumericUpDown() With {.Maximum = 60}
        Me.MEnde = New System.Windows.Forms.ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.MEnde.Items.AddRange(New Object() {"DTR abschalten", "+++ und ATH"})
        Me.ATgw = New System.Windows.Forms.NumericUpDown() With {.Maximum = 12}
        Me.VDaten = New System.Windows.Forms.TextBox()
        Me.VExport = New System.Windows.Forms.TextBox()
        Me.VMeldung = New System.Windows.Forms.TextBox()
        Me.VAktuell = New System.Windows.Forms.TextBox()
        Me.VKunden = New System.Windows.Forms.TextBox()
        Me.VLeitr = New System.Windows.Forms.TextBox()
        Me.Namensgebung = New System.Windows.Forms.ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Me.Namensgebung.Items.AddRange(New Object() {"Allgemein (TELEGRAM.nnn)", "Kurzname aus dem Index", "Langname aus dem Index"})
        Me.AllgRoll = New System.Windows.Forms.CheckBox() With {.Text = "TELEGRAM.nnn rollierend überschreiben", .AutoSize = True}
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.BefOK = New System.Windows.Forms.Button()
        Me.BefAbbrechen = New System.Windows.Forms.Button()
        Me.tlpEinst.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpEinst
        '
        Me.tlpEinst.ColumnCount = 2
        Me.tlpEinst.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.tlpEinst.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEinst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpEinst.Padding = New System.Windows.Forms.Padding(8)
        Me.tlpEinst.Name = "tlpEinst"
        Zeile("Direkteinlesung: Schnittstelle COM", Me.DPort)
        Zeile("Baudrate", Me.DBaud)
        Zeile("", Me.DBlue)
        Zeile("Modem: Schnittstelle COM", Me.MPort)
        Zeile("Initialisierung 1  AT", Me.MIni1)
        Zeile("Initialisierung 2  AT", Me.MIni2)
        Zeile("Wahlverfahren", Me.MTon)
        Zeile("Amtsholung", Me.MAmt)
        Zeile("Wahlversuche", Me.MTry)
        Zeile("Wartezeit zwischen Versuchen (s)", Me.MWaitW)
        Zeile("Wartezeit nach Abruf (s)", Me.MWaitA)
        Zeile("Auflegen durch", Me.MEnde)
        Zeile("Tageswechsel der Geräte (Uhr)", Me.ATgw)
        Zeile("Verzeichnis Telegramme", Me.VDaten)
        Zeile("Verzeichnis Export", Me.VExport)
        Zeile("Verzeichnis Meldungen", Me.VMeldung)
        Zeile("Verzeichnis Listen", Me.VAktuell)
        Zeile("Verzeichnis Kundenlisten", Me.VKunden)
        Zeile("Verzeichnis Leitrechner", Me.VLeitr)
        Zeile("Dateinamen der Telegramme", Me.Namensgebung)
        Zeile("", Me.AllgRoll)
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.BefOK)
        Me.pnlButton.Controls.Add(Me.BefAbbrechen)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(620, 48)
        '
        'BefOK
        '
        Me.BefOK.Location = New System.Drawing.Point(380, 10)
        Me.BefOK.Name = "BefOK"
        Me.BefOK.Size = New System.Drawing.Size(110, 28)
        Me.BefOK.Text = "OK"
        '
        'BefAbbrechen
        '
        Me.BefAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BefAbbrechen.Location = New System.Drawing.Point(500, 10)
        Me.BefAbbrechen.Name = "BefAbbrechen"
        Me.BefAbbrechen.Size = New System.Drawing.Size(110, 28)
        Me.BefAbbrechen.Text = "Abbrechen"
        '
        'FrmEinst
        '
        Me.AcceptButton = Me.BefOK
        Me.CancelButton = Me.BefAbbrechen
        Me.ClientSize = New System.Drawing.Size(620, 720)
        Me.Controls.Add(Me.tlpEinst)
        Me.Controls.Add(Me.pnlButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEinst"
        Me.Text = "Einstellungen"
        Me.tlpEinst.ResumeLayout(False)
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Private Sub Zeile(ByVal sText As String, ByVal ctrl As System.Windows.Forms.Control)
        Dim iZeile As Integer = Me.tlpEinst.RowCount
        Me.tlpEinst.RowCount = iZeile + 1
        Me.tlpEinst.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpEinst.Controls.Add(New System.Windows.Forms.Label() With {.Text = sText, .AutoSize = True, .Anchor = System.Windows.Forms.AnchorStyles.Left}, 0, iZeile)
        ctrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpEinst.Controls.Add(ctrl, 1, iZeile)
    End Sub
End Class
