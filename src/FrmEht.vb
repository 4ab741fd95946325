Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.IO.Path
Imports System.Runtime.InteropServices

Partial Friend Class FrmEht

    ''' <summary>
    ''' File number shared by Starten, Timer1_Tick and Stoppen; Starten opens the file and Stoppen
    ''' closes it.
    ''' </summary>
    Private LogFile As Short

    Private Sub SetBefButton(ByRef Wert As Boolean)
        If Wert Then BefButton.Text = "Beenden" Else BefButton.Text = "Starten"
        ' While a transfer runs, the window may not be closed.
        BefSchließen.Enabled = Not Wert
    End Sub
    Private Sub BefSchließen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefSchließen.Click
        Me.Close()
    End Sub
    Private Sub FrmEht_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel

        Dim VorherZu As Boolean
        ' A running timer means the log is still open and the device has not had "close".
        VorherZu = (Timer1.Enabled = True)
        If VorherZu Then
            MsgBox("Zuerst 'Beenden' drücken!", MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub FrmEht_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim HeadStr As String

        ' Wichtig für die Untergliederung der Fenster-Ansicht
        SetBefButton(False) ' False = starten

        HeadStr = "1. Knopf 'Starten' drücken,"
        HeadStr = HeadStr & vbLf & "2. im EHT PC-Transfer starten," & vbLf & "     und entweder alle" & vbLf & "     oder einzelne Dateien übertragen" & vbLf & "3. nach Dateitransfer Knopf 'Beenden' drücken," & vbLf & "     danach Fenster schließen."
        lblHead.Text = HeadStr

    End Sub

    Private Function Starten() As Boolean

        Dim s As String

        ' Ports einstellen
        EhtSetup()

        ' Empfangsausgabefeld löschen
        lblLog.Text = ""

        ' Log File öffnen
        s = Path.Combine(IniFileUtils.GetConfigFilePath(), "MOTE_ABR.TXT")
        ' If the log cannot be opened, no header is written and polling does not start.
        If Not DateiTAOpen(s, LogFile) Then Return False

        ' Header ins Log schreiben
        PrintLine(LogFile, New String("*"c, 65))
        PrintLine(LogFile, "EHT-Einlesen gestartet, Uhrzeit: " & CStr(Now))
        Return True
    End Function

    'Senden eines Strings und ausgeben des Empfangs.
    Private Sub Stoppen()

        Dim Info As String

        ' Beenden
        Info = EhtComm("close")
        lblLog.Text = lblLog.Text & Info

        ' Log File schließen
        PrintLine(LogFile, New String("*"c, 65))
        FileClose(LogFile)
    End Sub

    Private Sub BefButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefButton.Click
        ' Polling is switched off first, so no "auto" follows the "close" in Stoppen.
        If Timer1.Enabled Then
            ' Beenden (also weg mit der Auswertschleife)
            Timer1.Enabled = False
            Stoppen()
        Else
            ' Starten (also Auswertschleife einschalten)
            ' The timer starts only after Starten opened the log, so the first tick finds it open.
            Timer1.Enabled = Starten()
        End If

        ' Je nach Auswertschleife den Text des Turn-Buttons
        SetBefButton(Timer1.Enabled)
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        Dim Info As String

        ' in jedem Tick müssen wir uns melden beim EHT (Client).
        Info = EhtComm("auto")

        ' Log File
        lblLog.Text = lblLog.Text & Info

        ' Feiheres
        Info = EntferneCrLf(Info)
        ' Only replies longer than five characters are checked, so a bare "Datei" is not logged.
        If Len(Info) > 5 Then
            ' Only error replies and received file names go to the log; all replies are shown in
            ' lblLog.
            If VB.Left(Info, 6) = "FEHLER" Then PrintLine(LogFile, Info)
            If VB.Left(Info, 5) = "Datei" Then PrintLine(LogFile, Info)
        End If

    End Sub

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        ' This overrides the CenterScreen set in the designer.
        StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    End Sub
End Class
