' Main window of MoTe, which loads the program's shared settings and data and starts every
' function from its menu. Load runs a fixed chain of module initialisers (texts, info, settings,
' directories, the fetch record FAbruf, device and customer config, evaluation, periods, EHT, LR),
' then restores the saved window position; closing removes any loaded customer table and saves
' window state. Menu handlers open a form each, often after filling shared module state such as
' FAbruf or Anzeige first. A one-shot timer lets a BEREIT command-line argument start readiness
' mode once loading is done.
Imports VB = Microsoft.VisualBasic
Imports System.Diagnostics
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO

Friend Class FrmMoTe
#Region "Variable"
	''' <summary>
	''' Set to True only by the exit menu item and reset to False on load.
	''' </summary>
	Private UserBeendet As Boolean
    ''' <summary>
    ''' Re-entry guard for the evaluation menu, because DoEvents in that handler can process a
    ''' second click before the first finishes.
    ''' </summary>
    Private bAuswertungGeklickt As Boolean

    ''' <summary>
    ''' Single communication-log window, Nothing while none is open; CommLogClosing resets it.
    ''' </summary>
    Private _frmCommLog As frmCommLog = Nothing
#End Region

    ''' <summary>
    ''' InitControls runs after InitializeComponent because it reads controls such as mnuHelp.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        'Das Aussehen von thisForm und den Controls von thisForm ändern
        InitControls()
    End Sub

	''' <summary>
	''' Hauptform wird geladen
	''' </summary>
	Private Sub FrmMoTe_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		UserBeendet = False

        Me.Text = "MoTe  Version " & My.Application.Info.Version.Major.ToString("#0") & "." & My.Application.Info.Version.Minor.ToString("#0")

		ModBib.TexteInit()
        ' End stops the application at once, without raising FormClosing, so nothing is saved when
        ' info or settings fail to load.
        If InfoLaden() = False Then End

        SettingsLaden()
		EinstIni()
		If EinstLaden() = False Then End
        EinstVerzeichnisse()

        ' FAbruf must be set here before any menu handler writes its fields or attaches the trace
        ' callback.
        FAbruf = ModAbruf.AbrufIni

        If ModKunden.FGerCfg.LadenOk = False Then End
		KunIni(Einst.VKunden)
		' The customer table is sized by the licence count, the same Liz.Anzahl later passed to
		' every customer-list form.
		KunTabKonvert(Liz.Anzahl)


		AuswertIni()
        ModPeriode.PeriodeLaden()

        EhtIni(Me)

        ModLr.LrIni()
        ModBib.LoadWinVer()

        ' A saved position is applied only if it lies left of or above the working-area edge, e.g.
        ' MainLeft 2500 on a 1920-pixel-wide screen is ignored.
        With SettingsLaden()
            If .MainState Then
                Me.WindowState = FormWindowState.Maximized
            Else
                'Überprüfen, ob die Form sichtbar ist
                If .MainLeft < Screen.PrimaryScreen.WorkingArea.Width Then Me.Left = .MainLeft
                If .MainTop < Screen.PrimaryScreen.WorkingArea.Height Then Me.Top = .MainTop
            End If
        End With

        If My.Application.Info.Version.Revision <> 0 Then Me.Text = Me.Text & "." & My.Application.Info.Version.Revision

		' Without licensed customers every modem-related menu is disabled, which also blocks the
		' BEREIT start in timBereit_Tick.
		If Liz.Anzahl = 0 Then
			mnuKundenliste.Enabled = False
			mnuModemabruf.Enabled = False
			mmuPeriode.Enabled = False
			mmuModemBereit.Enabled = False
		End If

        bAuswertungGeklickt = False

        ' Started last so the command-line check runs only after Load has finished.
        timBereit.Enabled = True
	End Sub

    Private Sub timBereit_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timBereit.Tick
        ' Disabling first makes this handler run exactly once.
        timBereit.Enabled = False
        ' The whole command line is compared case-insensitively, so "bereit" matches but "BEREIT
        ' /x" does not.
        If UCase(Command()) = "BEREIT" Then
            If mmuModemBereit.Enabled = True Then
                mmuModemBereit_Click(mmuModemBereit, New System.EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Programm wird geschlossen
    ''' </summary>
    Private Sub FrmMoTe_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'zufällig eine Kundenliste geladen ?
        KunTabEntfernen()

        ' Settings are reloaded and only the window fields changed before saving them back.
        Dim Settings As ModEinst.TSettingsTyp = SettingsLaden()
        With Settings
            .MainState = (Me.WindowState = FormWindowState.Maximized)
            ' Position is stored only in Normal state, so coordinates of a minimized or maximized
            ' window never replace the last normal position.
            If Me.WindowState = FormWindowState.Normal Then
                .MainLeft = Me.Left
                .MainTop = Me.Top
            End If
            WinSettingsSichern(Settings)
        End With
    End Sub


    ''' <summary>
    ''' Programm wird geschlossen
    ''' </summary>
    Private Sub FrmMoTe_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    '''##################################################################################
    '''## Ab hier kommen die Menueinträge
    ''' <summary>
    ''' Abruf bereitschaft
    ''' </summary>
	Sub mmuModemBereit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuModemBereit.Click

		' Both job tables are reset, then FAbruf is set for modem readiness with port from Einst
		' and baud from the device config before the fetch dialog opens.
		AbrAuftragIni(FAbruf.M)
		AbrAuftragIni(FAbruf.L)
		With FAbruf
            .Port = Einst.MPort
            .Baud = FGerCfg.MBaud
            .Modem = True
			.Einzel = False
			.AbrZeit = Nothing
			.OptZeit = True
		End With
		Dim FrmAbr = New FrmAbruf
        FrmAbr.ShowDialog(Me)
	End Sub

    ''' <summary>
    ''' Abruf periodisch
    ''' </summary>
	Sub mmuPeriode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuPeriode.Click
		Dim FrmPer = New FrmPeriode
        FrmPer.ShowDialog()
	End Sub

    ''' <summary>
    ''' Auswertung starten
    ''' </summary>
	Public Sub mnuAuswertung_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAuswertung.Click
		' Evaluation needs the data directory; without it the method stops after the message.
		If DirExist(Einst.VDaten) = False Then
            MsgBox("Zugriff auf Verzeichnis " & Einst.VDaten & vbLf & "nicht möglich oder Verzeichnis leer.", MsgBoxStyle.Exclamation, "Daten-Verzeichnis")
			Exit Sub
		End If
        If Not bAuswertungGeklickt Then
            bAuswertungGeklickt = True
            ' The wait cursor plus DoEvents lets the cursor repaint before the evaluation form is
            ' built.
            Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            Try
                KunTabEntfernen()
                Dim FrmAsm As Object = New FrmAuswert
                FrmAsm.Show()
            Finally
                ' Finally restores the cursor and clears the guard even if creating the form
                ' throws.
                Cursor = Cursors.Default
                bAuswertungGeklickt = False
            End Try
        End If
	End Sub

    ''' <summary>
    ''' Programm beenden
    ''' </summary>
	Public Sub mnuBeenden_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBeenden.Click
		UserBeendet = True
		Me.Close()
	End Sub

    ''' <summary>
    ''' Ein Gerä Direkt oder an freier Schnittstelle einlesen
    ''' </summary>
	Public Sub mnuDirektesEinlesen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDirektesEinlesen.Click
		Dim FrmDir = New FrmDirekt
        FrmDir.ShowDialog()
	End Sub
    ''' <summary>
    ''' EHT30 einlesen
    ''' </summary>
	Public Sub mnuEhtEinlesen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEhtEinlesen.Click
		Dim FrmE = New FrmEht
        FrmE.ShowDialog()
    End Sub

	''' <summary>
	''' einen Drucker einrichten
	''' </summary>
	Public Sub mnuDruckerEinrichten_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim FrmPrint As PrintDialog = New PrintDialog
        FrmPrint.ShowDialog()
	End Sub

    ''' <summary>
    ''' Programm einstellen
    ''' </summary>
	Public Sub mnuEinstellung_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEinstellung.Click
		Dim FrmEins = New FrmEinst
        FrmEins.ShowDialog()
    End Sub

    Private Sub mnuInfo_Click(sender As System.Object, e As EventArgs) Handles mnuInfo.Click
        Dim FrmI = New FrmInfo
        FrmI.ShowDialog()
    End Sub


    ''' <summary>
    ''' Kundenliste anzeigen
    ''' </summary>
    Public Sub mnuKuLiAnz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuKuLiAnz.Click
        ' Shown modeless, so several customer-list windows can be open at once.
        Dim FrmKn = New FrmKunden(Einst.VKunden, "", Liz.Anzahl)
        FrmKn.Show()
    End Sub

    ''' <summary>
    ''' Kundenliste auswählen
    ''' </summary>
    Public Sub mnuKuLiWahl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuKuLiWahl.Click
        'zufällig eine Kundenliste geladen ?
        KunTabEntfernen()
        ' The file dialog opens only when KunTabEntfernen actually left no table loaded.
        If Not KunTabIstGeladen Then
            KuLiWahlOpen()
        End If
    End Sub

    ''' <summary>
    ''' Einzelabfrage
    ''' </summary>
    Public Sub mnuModemEinzel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuModemEinzel.Click
        ' Any existing Kommunikation.txt in the config directory is deleted before the
        ' single-query form opens.
        Dim Datei As Object = Path.Combine(IniFileUtils.GetConfigFilePath, "Kommunikation.txt")

        If FileExist(Datei) Then
            'ja Löschen
            Kill(Datei)
        End If
        ' The customer table is loaded from CSV only if not already loaded.
        If Not KunTabIstGeladen Then
            KunTabCsvLaden(Liz.Anzahl, Einst.VKunden)
        End If
        Dim FrmEz = New FrmEinzel
        FrmEz.ShowDialog()
    End Sub

    ''' <summary>
    ''' Einmaliger Abruf
    ''' </summary>
    Public Sub mnuModemabruf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuModemabruf.Click
        ' Same deletion as for the single query, but no customer table is loaded here.
        Dim Datei As Object = Path.Combine(IniFileUtils.GetConfigFilePath, "Kommunikation.txt")

        If FileExist(Datei) Then
            'ja Löschen
            Kill(Datei)
        End If
        Dim FrmMod = New FrmModem
        FrmMod.ShowDialog()
    End Sub

    ''' <summary>
    ''' Protokolldatei anzeigen
    ''' </summary>
    Public Sub mnuProtokoll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProtokoll.Click
        ' The shared Anzeige record is filled before FrmAnzeige is created: title, path of
        ' MOTE_ABR.TXT in the config directory, and EndPos True.
        With Anzeige
            .Text = "Protokoll"
            .DateiName = Path.Combine(IniFileUtils.GetConfigFilePath, "MOTE_ABR.TXT")
            .EndPos = True
        End With
        Dim FrmAnz = New FrmAnzeige
        FrmAnz.Show()
    End Sub

    Public Sub mnuSeiteEinrichten_Click(sender As Object, e As EventArgs) Handles mnuSeiteeinrichten.Click
        Dim FrmSe = New FrmSeite
        FrmSe.ShowDialog(Me)
    End Sub


#Region "Routinen"
    ''' <summary>
    ''' Dateiname der Kundenliste erfragen
    ''' </summary>
    Private Sub KuLiWahlOpen()

        ' Only OK in the dialog loads and shows a list; a cancel or a failed dialog does nothing.
        On Error Resume Next

        comDialogOpen.Title = "Kundenliste auswählen und laden"
        comDialogOpen.InitialDirectory = Einst.VKunden
        comDialogOpen.Filter = "CSV-Format (*.CSV)|*.CSV|" & "TTT-Format (*.TTT)|*.TTT|" & "Alle Dateien (*.*)|*.*"
        comDialogOpen.FilterIndex = 1
        comDialogOpen.DefaultExt = "CSV"
        comDialogOpen.ShowReadOnly = False
        comDialogOpen.CheckPathExists = True
        Dim Antwort As DialogResult = comDialogOpen.ShowDialog()
        ' With On Error Resume Next, a failed ShowDialog leaves Err.Number nonzero and the whole
        ' block is skipped.
        If Err.Number = 0 And Antwort = DialogResult.OK Then
            Dim datei As String = comDialogOpen.FileName
            ' A name must be longer than four characters for the extension test; otherwise
            ' KunUsedDateiName is cleared and nothing loads.
            If Len(datei) > 4 Then
                ' Extensions are compared in upper case, so ".csv" and ".CSV" both load as CSV.
                If UCase(VB.Right(comDialogOpen.FileName, 4)) = ".CSV" Then
                    KunCsvLaden(datei, Liz.Anzahl)
                ElseIf UCase(VB.Right(comDialogOpen.FileName, 4)) = ".TTT" Then
                    KunTabLaden(datei, Liz.Anzahl)
                Else
                    KunUsedDateiName = ""
                    MsgBox("Es können nur .CSV oder .TTT Kundenlisten geladen werden.", MsgBoxStyle.OkOnly, "Kundenliste auswählen und laden")
                    Exit Sub
                End If
            Else
                KunUsedDateiName = ""
                Exit Sub
            End If
            ' Reached only after one of the two load calls.
            Dim FrmKun = New FrmKunden(Einst.VKunden, "", Liz.Anzahl)
            FrmKun.Show()
        End If
    End Sub

    Private Sub InitControls()
        BackColor = Color.FromArgb(255, 255, 233, 187)
        DoubleBuffered = MyHelper.InitThisForm(Me, False)

        StartPosition = FormStartPosition.CenterScreen
        ' The help menu is enabled only if a manual file exists when the form is built.
        mnuHelp.Enabled = File.Exists(GetHelpFile())
    End Sub


    ''' <summary>
    ''' Picks the manual for the current UI language, e.g. "fr" gives Manual-MoTe-fr.pdf, and falls
    ''' back to the German name without checking that it exists, so callers test File.Exists
    ''' themselves.
    ''' </summary>
    Private Function GetHelpFile()
        Dim SystemCulture As String = CultureInfo.CurrentCulture.TwoLetterISOLanguageName
        Dim fn As String = Path.Combine(PathUtils.GetProgramDataDir(), "Help", String.Format("Manual-MoTe-{0}.pdf", SystemCulture))
        If File.Exists(fn) Then
            Return fn
        Else
            Return Path.Combine(PathUtils.GetProgramDataDir(), "Help", String.Format("Manual-MoTe-{0}.pdf", "de"))
        End If
    End Function

    Private Sub mnuHelp_Click(sender As System.Object, e As EventArgs) Handles mnuHelp.Click
        Dim fn As String = GetHelpFile()

        ' Checked again because the file can disappear after startup.
        If File.Exists(fn) Then
            MyHelper.OpenWithDesktop(fn)
        End If
    End Sub

    Private Sub mnuCommLog_Click(sender As System.Object, e As EventArgs) Handles mnuCommLog.Click
        ' Only one log window exists; later clicks just show the existing one again.
        If _frmCommLog Is Nothing Then
            _frmCommLog = New frmCommLog
            _frmCommLog.CanHide(False)
            AddHandler _frmCommLog.FormClosing, AddressOf CommLogClosing

            ' Trace output from the fetch code goes to the log window only while it exists.
            FAbruf.FCBTrace = AddressOf _frmCommLog.WriteTraceLog
        End If
        _frmCommLog.ShowThis(Me, IniFileUtils.GetConfigFilePath)
    End Sub

    Private Sub CommLogClosing(sender As System.Object, e As FormClosingEventArgs)
        ' Detaching the callback before dropping the window keeps FAbruf from writing to a closed
        ' form; the next click creates a fresh one.
        FAbruf.FCBTrace = Nothing
        _frmCommLog = Nothing
    End Sub

    Private Sub FrmMoTe_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Forces a full repaint on every size change.
        Me.Refresh()
    End Sub

#End Region

End Class
