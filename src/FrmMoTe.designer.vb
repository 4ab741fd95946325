<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMoTe
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
	Public ToolTip1 As ToolTip
    Public WithEvents mnuLinie1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuBeenden As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProgramm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEinstellung As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuKuLiAnz As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuKuLiWahl As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuKundenliste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDirektesEinlesen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEhtEinlesen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuModemEinzel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuModemabruf As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuPeriode As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuModemBereit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLinie2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuProtokoll As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAbruf As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAuswertung As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents timBereit As Timer
    Public comDialogOpen As OpenFileDialog
	<Global.System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMoTe))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuProgramm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinie1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSeiteeinrichten = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBeenden = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEinstellung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKundenliste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKuLiAnz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKuLiWahl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDirektesEinlesen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEhtEinlesen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbruf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModemEinzel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModemabruf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuPeriode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuModemBereit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinie2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProtokoll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAuswertung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHilfe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCommLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.timBereit = New System.Windows.Forms.Timer(Me.components)
        Me.comDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProgramm, Me.mnuEinstellung, Me.mnuKundenliste, Me.mnuDirektesEinlesen, Me.mnuEhtEinlesen, Me.mnuAbruf, Me.mnuAuswertung, Me.mnuHilfe})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1110, 24)
        Me.MainMenu1.TabIndex = 0
        '
        'mnuProgramm
        '
        Me.mnuProgramm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLinie1, Me.mnuSeiteeinrichten, Me.mnuBeenden})
        Me.mnuProgramm.Name = "mnuProgramm"
        Me.mnuProgramm.Size = New System.Drawing.Size(85, 20)
        Me.mnuProgramm.Text = "&Programm   "
        '
        'mnuLinie1
        '
        Me.mnuLinie1.Name = "mnuLinie1"
        Me.mnuLinie1.Size = New System.Drawing.Size(152, 6)
        '
        'mnuSeiteeinrichten
        '
        Me.mnuSeiteeinrichten.Name = "mnuSeiteeinrichten"
        Me.mnuSeiteeinrichten.Size = New System.Drawing.Size(155, 22)
        Me.mnuSeiteeinrichten.Text = "Seite einrichten"
        '
        'mnuBeenden
        '
        Me.mnuBeenden.Name = "mnuBeenden"
        Me.mnuBeenden.Size = New System.Drawing.Size(155, 22)
        Me.mnuBeenden.Text = "&Beenden"
        '
        'mnuEinstellung
        '
        Me.mnuEinstellung.Name = "mnuEinstellung"
        Me.mnuEinstellung.Size = New System.Drawing.Size(93, 20)
        Me.mnuEinstellung.Text = "&Einstellungen "
        '
        'mnuKundenliste
        '
        Me.mnuKundenliste.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKuLiAnz, Me.mnuKuLiWahl})
        Me.mnuKundenliste.Name = "mnuKundenliste"
        Me.mnuKundenliste.Size = New System.Drawing.Size(90, 20)
        Me.mnuKundenliste.Text = "&Kundenliste   "
        '
        'mnuKuLiAnz
        '
        Me.mnuKuLiAnz.Name = "mnuKuLiAnz"
        Me.mnuKuLiAnz.Size = New System.Drawing.Size(130, 22)
        Me.mnuKuLiAnz.Text = "an&zeigen"
        '
        'mnuKuLiWahl
        '
        Me.mnuKuLiWahl.Name = "mnuKuLiWahl"
        Me.mnuKuLiWahl.Size = New System.Drawing.Size(130, 22)
        Me.mnuKuLiWahl.Text = "aus&wählen"
        '
        'mnuDirektesEinlesen
        '
        Me.mnuDirektesEinlesen.Name = "mnuDirektesEinlesen"
        Me.mnuDirektesEinlesen.Size = New System.Drawing.Size(98, 20)
        Me.mnuDirektesEinlesen.Text = "&Direkt auslesen"
        '
        'mnuEhtEinlesen
        '
        Me.mnuEhtEinlesen.Name = "mnuEhtEinlesen"
        Me.mnuEhtEinlesen.Size = New System.Drawing.Size(98, 20)
        Me.mnuEhtEinlesen.Text = "E&HT30 Einlesen"
        '
        'mnuAbruf
        '
        Me.mnuAbruf.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModemEinzel, Me.mnuModemabruf, Me.mmuPeriode, Me.mmuModemBereit, Me.mnuLinie2, Me.mnuProtokoll})
        Me.mnuAbruf.Name = "mnuAbruf"
        Me.mnuAbruf.Size = New System.Drawing.Size(41, 20)
        Me.mnuAbruf.Text = "D&FÜ"
        '
        'mnuModemEinzel
        '
        Me.mnuModemEinzel.Name = "mnuModemEinzel"
        Me.mnuModemEinzel.Size = New System.Drawing.Size(207, 22)
        Me.mnuModemEinzel.Text = "Abruf &einzelne Messstelle"
        '
        'mnuModemabruf
        '
        Me.mnuModemabruf.Name = "mnuModemabruf"
        Me.mnuModemabruf.Size = New System.Drawing.Size(207, 22)
        Me.mnuModemabruf.Text = "&Abruf einmalig"
        '
        'mmuPeriode
        '
        Me.mmuPeriode.Name = "mmuPeriode"
        Me.mmuPeriode.Size = New System.Drawing.Size(207, 22)
        Me.mmuPeriode.Text = "Abruf  &periodisch"
        '
        'mmuModemBereit
        '
        Me.mmuModemBereit.Name = "mmuModemBereit"
        Me.mmuModemBereit.Size = New System.Drawing.Size(207, 22)
        Me.mmuModemBereit.Text = "Abruf  &Bereitschaft"
        '
        'mnuLinie2
        '
        Me.mnuLinie2.Name = "mnuLinie2"
        Me.mnuLinie2.Size = New System.Drawing.Size(204, 6)
        '
        'mnuProtokoll
        '
        Me.mnuProtokoll.Name = "mnuProtokoll"
        Me.mnuProtokoll.Size = New System.Drawing.Size(207, 22)
        Me.mnuProtokoll.Text = "&Protokolldatei anzeigen"
        '
        'mnuAuswertung
        '
        Me.mnuAuswertung.Name = "mnuAuswertung"
        Me.mnuAuswertung.Size = New System.Drawing.Size(83, 20)
        Me.mnuAuswertung.Text = "Aus&wertung"
        '
        'mnuHilfe
        '
        Me.mnuHilfe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp, Me.ToolStripMenuItem2, Me.mnuCommLog, Me.ToolStripMenuItem1, Me.mnuInfo})
        Me.mnuHilfe.Name = "mnuHilfe"
        Me.mnuHilfe.Size = New System.Drawing.Size(44, 20)
        Me.mnuHilfe.Text = "&Hilfe"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelp.Size = New System.Drawing.Size(160, 22)
        Me.mnuHelp.Text = "Hilfe"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(157, 6)
        '
        'mnuCommLog
        '
        Me.mnuCommLog.Name = "mnuCommLog"
        Me.mnuCommLog.Size = New System.Drawing.Size(160, 22)
        Me.mnuCommLog.Text = "Kommunikation"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(157, 6)
        '
        'mnuInfo
        '
        Me.mnuInfo.Name = "mnuInfo"
        Me.mnuInfo.Size = New System.Drawing.Size(160, 22)
        Me.mnuInfo.Text = "Über MoTe"
        '
        'timBereit
        '
        Me.timBereit.Interval = 1000
        '
        'FrmMoTe
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1110, 561)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(51, 68)
        Me.Name = "FrmMoTe"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "MoTe"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuHilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCommLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeiteeinrichten As ToolStripMenuItem
End Class
