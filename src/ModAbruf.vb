' Reads meter data over a COM port, a modem or an Ether link and passes each stored telegram to
' MoTeDll or MoTeAswDll. AbrufAbruf chooses between direct reading (AbrufDirekt), modem jobs over
' the customer table (AbrufModem, AbrufModemDo, AbrufStationen) and a single call (AbrufEinzel).
' All three paths meet in AbrufKanäle and AbrufKanal, which use the IEC wake-up and data exchange
' or the FTL line protocol. Every exchange follows the same order: a Seriell* routine arms RxMode,
' clears the buffers and enables frm.Timer1, then the request is sent, then RxWarten feeds
' incoming characters through RxFilterZeichen into RxZeichen until RxMode is 0 or RxError is set.
' FAbruf holds the job and station, and FehlerLast, Fehler and Break carry the station, run and
' cancel status between these layers. LogText collects one line per station, which the callers
' write to the MOTE_ABR.TXT log.
Imports System.Threading
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Compatibility

Module ModAbruf

    ''' <summary>
    ''' RxMode values that RxZeichen dispatches on; 0 means idle and ends RxWarten. The sub-states
    ''' 21 (second line of a two-line answer) and 31 (the BCC byte after ETX) appear as literals in
    ''' the code, not as constants.
    ''' </summary>
    Public Const K_RxMode1Z As Short = 10
    Public Const K_RxMode2Z As Short = 20
    Public Const K_RxModeData As Short = 30
    Public Const K_RxModeFTL As Short = 40
    Public Const K_RxModeDial As Short = 120
    ''' <summary>
    ''' Capacity of RxES2 before RxZeichen flushes it to DataFile. The buffer is five characters
    ''' longer, so the write at index K_RxMax + 1 that triggers the flush still fits.
    ''' </summary>
    Public Const K_RxMax As Short = 1000
    Public Const K_RxTimeout As Single = 5.0!
    Public Const K_DialTimeout As Single = 100.0!
    Public Const K_WahlSperreErkenn As Short = 0

    '-> Abruf.lpr
    Public RxMode As Short
    ''' <summary>
    ''' Holds a one- or two-line answer built by RxZeichen. The two-line and dial modes drop CR and
    ''' LF, but the one-line mode keeps them, which is why callers pass it through EntferneCrLf
    ''' before showing it.
    ''' </summary>
    Public RxES1 As String = ""
    ''' <summary>
    ''' Fixed-length buffer for data and FTL blocks. Mid overwrites it in place and leaves old
    ''' content behind, so only the first RxAnz characters are valid.
    ''' </summary>
    Public RxES2 As New VB6.FixedLengthString(K_RxMax + 5)
    Public RxAnz As Short
    ''' <summary>
    ''' TxTS, TxNr and TxAnz drive the echo filter in RxFilterZeichen. TxNr is the 1-based position
    ''' in TxTS of the next expected echo character and is 0 when no echo is expected; TxAnz is the
    ''' last position.
    ''' </summary>
    Public TxTS As String = "0"

    Public TxNr As Short
    Public TxAnz As Short
    ''' <summary>
    ''' Bit mask of receive errors. RxErrorLogText names the single-bit values, RxWarten ORs in port
    ''' errors and 256, and RxZeichen ORs in 16 on a BCC mismatch. Any nonzero value stops RxWarten.
    ''' </summary>
    Public RxError As Short

    ''' <summary>
    ''' DateAndTime.Timer value, in seconds since midnight, taken when receiving was armed or a
    ''' counted character arrived. RxErrorLogText prints the time elapsed since then for timeouts.
    ''' </summary>
    Public RxZeit As Single

    ''' <summary>
    ''' Set by ModemDial once carrier is seen and cleared by ModemStopp. While it is set, RxWarten
    ''' treats DCD(frm) returning False as error 256.
    ''' </summary>
    Public DCDWatch As Boolean

    Private LogFile As Short
    ''' <summary>
    ''' Protocol line being built for the current station or direct reading. Callers write it to
    ''' LogFile with PrintLine and then start a new one.
    ''' </summary>
    Private LogText As String = ""
    ''' <summary>
    ''' Set only by the command line AZLOG; it adds the one-line answer time to LogText.
    ''' </summary>
    Private bAzLog As Boolean

    ''' <summary>
    ''' File number that RxZeichen writes received blocks to. AbrufKanal, AbrufSrStatus and
    ''' AbrufZeitSync open and close it around each exchange.
    ''' </summary>
    Public DataFile As Short
    Public SofortZeitgesteuert As Short

    'Kopf-Defines
    Private C_MoteAbr_TXT As String = System.IO.Path.Combine(IniFileUtils.GetConfigFilePath(), "MOTE_ABR.TXT")

    ''' <summary>
    ''' FTLBefehl accepts a line only when this returns bits 16 and 256 both set, and ends the
    ''' command when bit 1 is set. The line is passed by reference as a VB6-style string.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("MOTE_DLL", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, EntryPoint:="_K23Test@4", SetLastError:=True, ExactSpelling:=True)>
    Public Function K23Test(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef Zeile As String) As Integer
    End Function

    ''' <summary>
    ''' Builds a fresh AbrufTyp from the saved settings: the default range comes from EVon/EBis, all
    ''' three orders are reset, there is no scheduled time, device index 0, only DKan(1) selected
    ''' and password "000000". The command line is compared as a whole, so "debug" sets bV24Debug,
    ''' but "DEBUG AZLOG" sets neither flag.
    ''' </summary>
    Public Function AbrufIni() As AbrufTyp
        If UCase(Command()) = "DEBUG" Then bV24Debug = True
        If UCase(Command()) = "AZLOG" Then bAzLog = True
        Dim eTmp As TSettingsTyp = SettingsLaden()

        'Abruf-Initialisierung
        Dim AbrufNeu As New AbrufTyp
        With AbrufNeu
            ' Must run first, because it allocates DKan and Kan, which are filled below, and gives
            ' the one-character interval fields their NUL default.
            .Initialize()
            .IstGeladen = False
            .DZeitEnd = eTmp.EBis
            .M.ZeitEnd = eTmp.EBis
            .DZeitBeg = eTmp.EVon
            .M.ZeitBeg = eTmp.EVon
            .M.OptMark = True

            AbrAuftragIni(.M)
            AbrAuftragIni(.L)
            AbrAuftragIni(.P)

            .AbrZeit = Date.MinValue
            .OptZeit = True
            .OptMark = True
            .DGer = 0

            ' DKan is later mapped onto Kan through KanNrToAbr in AbrufDirekt; here only entry 1
            ' starts selected and the rest are cleared explicitly.
            .DKan(0) = False
            .DKan(1) = True
            For i As Short = 2 To .DKan.Length - 1
                .DKan(i) = False
            Next i

            ' "000000" is the value AnfrageString treats as having no password, so by default no
            ' password is inserted into requests.
            .DPass = "000000"
            .Pass = "000000"
        End With
        AbrufIni = AbrufNeu

    End Function

    ''' <summary>
    ''' Appends a German text for RxError to LogText. Only exact single-bit values are named: a
    ''' combined mask such as 16 Or 128 = 144 falls to Case Else and is logged as "RxError=0x90 ". A
    ''' value of 0 appends nothing.
    ''' </summary>
    Public Sub RxErrorLogText()
        Dim Text As String
        Select Case RxError
            Case 0
                Exit Sub
            Case 1
                Text = "Parity-Fehler "
            Case 2
                Text = "UART-Überlauf-Fehler "
            Case 4
                Text = "Start/Stoppbit-Fehler "
            Case 8
                Text = "Empf.Puffer-Überlauf-Fehler "
            Case 16
                Text = "BCC-Fehler "
            Case 128
                ' The elapsed time is measured when the text is built, from RxZeit to now, and the
                ' Fixed format gives two decimals.
                Text = "Timeout-Fehler (keine Antwort in " & VB6.Format(DateAndTime.Timer - RxZeit, "Fixed") & "s) "
            Case 256
                Text = "DCD-Fehler (Verbindungsabbruch) "
            Case 512
                Text = "CTS-Fehler " 'vor dem Senden
            Case 4096
                Text = "IP-Connect-Fehler "
            Case 8192
                Text = "IP-Transfer-Fehler "
            Case Else
                Text = $"RxError=0x{Hex(RxError)} "
        End Select
        LogText = LogText & Text
    End Sub

    ''' <summary>
    ''' AddLogText
    ''' </summary>
    Public Sub AddLogText(ByRef sText As String)
        LogText = LogText & sText
    End Sub

    ''' <summary>
    ''' Receive state machine, called once per character by RxFilterZeichen. RxMode chooses how the
    ''' character is stored, and the mode returns to 0 once the answer is complete, which ends the
    ''' wait loop in RxWarten. j keeps the XOR checksum across calls because it is Static.
    ''' </summary>
    Public Sub RxZeichen(ByVal frm As FrmAbruf, ByRef Zasc As Short)
        'Empfangs-Handler:Wertet ankommende Zeichen aus

        Static j As Short
        Dim ZStr As String = Chr(Zasc)

        'Aktion:
        Select Case RxMode

                'A) 1-Zeilen-Antwort
            Case K_RxMode1Z
                ' One-line mode stores CR and LF too, and the answer ends at LF. A reply starting
                ' with "/" is also written to DataFile, so that line lands in the same file as the
                ' data block read after it.
                RxES1 = RxES1 & ZStr
                If Zasc = K_LF Then
                    RxMode = 0
                    'Mitschreiben der "/"-Ausgabe (AReadScreen)
                    If Left(RxES1, 1) = "/" Then
                        Print(DataFile, RxES1)
                    End If
                    If bAzLog Then LogText = LogText & "(A=" & VB6.Format(DateAndTime.Timer - RxZeit, "Fixed") & ") "
                End If
                ' IECKanalWecken depends on RxMode reaching 0 here for "?0" replies, and
                ' AbrufKanal then finds "?0" in RxES1 and switches to FTL.
                If Zasc = K_CR And Left(RxES1, 2) = "?0" Then RxMode = 0 'Ausnahme: VC-Zeit darf kein LF geben!

                'B) 2-Zeilen-Antwort
            Case K_RxMode2Z
                ' Two-line mode drops CR, and the first LF moves to state 21, so both lines are
                ' joined without separators. Example: for the reply CR LF "OK" CR LF, the first LF
                ' switches to 21, "OK" is collected, and the second LF ends with RxES1 = "OK".
                If Zasc = K_LF Then RxMode = 21 Else If Zasc <> K_CR Then RxES1 = RxES1 & ZStr

            Case 21
                If Zasc = K_LF Then RxMode = 0 Else If Zasc <> K_CR Then RxES1 = RxES1 & ZStr

                'C) DatenBlock
            Case K_RxModeData
                ' Data mode stores every character, framing included, and XORs it into j. Each
                ' line is written out at LF, so DataFile receives the raw block line by line.
                RxAnz = RxAnz + 1
                Mid(RxES2.Value, RxAnz, 1) = ZStr

                ' STX is XORed in and then j is reset to 0, so the checksum covers the characters
                ' after STX up to and including ETX. State 31 compares the next byte with it.
                j = j Xor Zasc
                Select Case Zasc

                    Case K_LF
                        '... am Block-Ende:
                        Print(DataFile, Left(RxES2.Value, RxAnz))
                        ' Only the first eight characters are shown, stripped of control
                        ' characters, followed by TogglePktStr as a progress mark. DoEvents keeps
                        ' the form responsive during long blocks.
                        If RxAnz > 8 Then
                            frm.SetRxText(EntferneStZ(Left(RxES2.Value, 8)) & TogglePktStr())
                        Else
                            frm.SetRxText(EntferneStZ(Left(RxES2.Value, RxAnz)))
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        RxAnz = 0
                    Case K_STX
                        '... zu Blockbeginn:
                        j = 0
                    Case K_ETX
                        '... am BCC-Byte:
                        RxMode = 31
                End Select
                ' Reset on every character, so RxZeit marks the latest activity rather than the
                ' start of the block.
                RxZeit = DateAndTime.Timer
                ' A line with no LF after more than K_RxMax characters is flushed as it is, so the
                ' buffer cannot overrun. The checksum in j keeps running across the flush.
                If RxAnz > K_RxMax Then
                    Print(DataFile, Left(RxES2.Value, RxAnz))
                    RxAnz = 0
                End If

            Case 31 '+BCC-Prüfung
                RxAnz = RxAnz + 1
                Mid(RxES2.Value, RxAnz, 1) = ZStr
                ' A match only displays "<BCC ok>", while a mismatch sets bit 16 for the caller to
                ' log; either way the BCC byte is written to the file. Example: after STX, 'A',
                ' 'B', ETX the expected byte is 'A' Xor 'B' Xor ETX.
                If Zasc = j Then frm.SetRxText("<BCC ok>") Else RxError = RxError Or 16
                Print(DataFile, Left(RxES2.Value, RxAnz))
                RxAnz = 0
                RxMode = 0

                'D) FTL-Modus (Dateiübertragung)
            Case K_RxModeFTL
                ' FTL mode collects one line up to CR. A CR that arrives before any content is
                ' ignored, and every other character, LF included, is stored. RxAnz is reset only
                ' by SeriellRxFTL, not here.
                If Zasc = K_CR Then
                    If RxAnz > 0 Then
                        If (RxAnz > 10) Then
                            frm.SetRxText(Left(RxES2.Value, 10) & TogglePktStr())
                        Else
                            frm.SetRxText(Left(RxES2.Value, RxAnz))
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        RxMode = 0
                    End If
                Else
                    RxAnz = RxAnz + 1
                    Mid(RxES2.Value, RxAnz, 1) = ZStr
                End If
                RxZeit = DateAndTime.Timer

                'E) unterschiedliche Filterung der Echo- und Antwort-Zeichen
            Case K_RxModeDial
                ' Dial mode collects the modem answer without CR. Its first LF moves to two-line
                ' state 21 and restarts RxZeit for the line that follows.
                If Zasc = K_LF Then
                    RxZeit = DateAndTime.Timer
                    RxMode = 21 '2-Zeilen-Antwort erwartet
                ElseIf Zasc <> K_CR Then
                    RxES1 = RxES1 & ZStr
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Direct reading over the serial port with an automatic baud search. Each pass of the Do loop
    ''' tries one rate: it clears that rate's bit in AutoBaud, opens the port, reads the selected
    ''' channels and, if the device never answered, moves to NextAutoBaud and repeats through
    ''' Continue Do. Every other outcome writes the result to the log and leaves the loop.
    ''' </summary>
    Public Sub AbrufDirekt(ByVal frm As FrmAbruf)
        If Not DateiTAOpen(C_MoteAbr_TXT, LogFile) Then Exit Sub
        PrintLine(LogFile, New String("*"c, 65))
        ' Bits 0 to 2 mark the baud indexes still to try. Clearing 2 ^ Baud removes the current
        ' one; for example, Baud 1 turns 7 into 5.
        AutoBaud = 7
        Do
            AutoBaud = AutoBaud And Not (2 ^ FAbruf.Baud)
            If Not SeriellOpen(frm) Then
                PrintLine(LogFile, "Schnittstelle kann nicht geöffnet werden")
                FileClose(LogFile)
                MsgBox(String.Format("Fehler beim Öffnen der seriellen Schnittstelle 'COM {0}'", FAbruf.Port), MsgBoxStyle.OkOnly, "Öffnen der seriellen Schnittstelle")
                frm.Close()
                Exit Do
            End If
            If Not KabelTest(frm) Then
                FileClose(LogFile)
                SeriellClose(frm)
                frm.Close()
                Exit Do
            End If
            FAbruf.FehlerLast = False
            ' The start line is written only when the current rate is the configured default
            ' Einst.DBaud.
            If FAbruf.Baud = Einst.DBaud Then PrintLine(LogFile, "Direkteinlesung, Uhrzeit: " & Now)
            FAbruf.Sr = 0
            FAbruf.Ether = 0
            FAbruf.Intervall = "E"
            LogText = FGerCfg.GerIndexToName(FAbruf.DGer) & " "
            FAbruf.Ger = FAbruf.DGer
            ' Maps the six selectable channels onto Kan through KanNrToAbr. For device type 1,
            ' selections 4 and 5 also set the slot after their mapped one; for other types, Kan(6)
            ' and Kan(7) are cleared.
            For iKan As Short = 0 To 5
                FAbruf.Kan(KanNrToAbr(FAbruf.Ger, iKan)) = FAbruf.DKan(iKan)
                If iKan = 4 Or iKan = 5 Then
                    If FGerCfg.EGer(FAbruf.Ger).TypNr = 1 Then
                        FAbruf.Kan(KanNrToAbr(FAbruf.Ger, iKan) + 1) = FAbruf.DKan(iKan)
                    Else
                        FAbruf.Kan(iKan + 2) = False
                    End If
                End If
            Next iKan
            FAbruf.Pass = FAbruf.DPass
            FAbruf.Prot = 0
            AbrufKanäle(frm)
            ' Declared inside the loop, so it is False again on each pass. It tells the Finally
            ' block whether the log and port must stay as they are for the next baud attempt.
            Dim bNochmal As Boolean = False
            Try
                If FAbruf.Break Then
                    FAbruf.Fehler = True
                    PrintLine(LogFile, LogText)
                    PrintLine(LogFile, "*****  Abbruch durch Anwender  *****")
                ElseIf FAbruf.FehlerLast Then
                    ' A bitwise test: with BaudOk False, Not gives -1 and the result is AutoBaud
                    ' itself, which is nonzero while untried rates remain. Once any answer arrived
                    ' (BaudOk True), the result is 0 and the failure is logged as a normal error.
                    If AutoBaud And Not FAbruf.BaudOk Then
                        ' The user is asked only when the failed attempt used the default rate;
                        ' later rates continue without a prompt. Answering No closes the form, and
                        ' the Finally block still writes the footer and closes log and port.
                        If FAbruf.Baud <> Einst.DBaud OrElse MsgBox("Einlesung gescheitert." & vbLf & "Sollen andere Baudraten probiert werden ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Direkteinlesung") = MsgBoxResult.Yes Then
                            FAbruf.Baud = NextAutoBaud()
                            frm.AStatus.Text = FGerCfg.BaudTab(FAbruf.Baud) & " Baud"
                            SeriellClose(frm)
                            bNochmal = True
                            ' Continue Do passes through Finally with bNochmal True, so the log
                            ' stays open and only the port is closed, to be reopened at the new
                            ' rate.
                            Continue Do
                        End If
                        frm.Close()
                        Exit Do
                    End If
                    FAbruf.Fehler = True
                    PrintLine(LogFile, LogText)
                    PrintLine(LogFile, "Es trat ein Fehler auf !")
                Else
                    PrintLine(LogFile, LogText)
                    If FAbruf.Baud <> Einst.DBaud Then
                        PrintLine(LogFile, "Gerät fehlerfrei eingelesen mit " & FGerCfg.BaudTab(FAbruf.Baud) & " Baud !")
                    Else
                        PrintLine(LogFile, "Gerät fehlerfrei eingelesen !")
                    End If
                End If
            Finally
                If Not bNochmal Then
                    PrintLine(LogFile, New String("*"c, 65))
                    FileClose(LogFile)
                    SeriellClose(frm)
                End If
            End Try
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Modem mode. It loads the customer table if needed and initialises the modem once as a check.
    ''' It then loops: wait for the next job, run it with AbrufModemDo. An immediate job ends the
    ''' sub after a successful run, while scheduled jobs and failed immediate ones lead back to
    ''' waiting until the user cancels.
    ''' </summary>
    Public Sub AbrufModem(ByVal frm As FrmAbruf)
        Dim bSofort As Boolean = False
        If Not KunTabIstGeladen Then KunTabCsvLaden(Liz.Anzahl, Einst.VKunden)
        If Not KunTabIstGeladen Then Exit Sub
        LogText = ""
        ' A nonzero Ether value skips the COM port; ModemIni and the later calls then take their
        ' Ether branches.
        FAbruf.Ether = EtherKunTabNoModem(FAbruf.M.OptMark)
        If FAbruf.Ether = 0 Then
            If Not SeriellOpen(frm) Then
                MsgBox(String.Format("Fehler beim Öffnen der Modem-Schnittstelle 'COM {0}'", FAbruf.Port), MsgBoxStyle.OkOnly, "Öffnen der Modem-Schnittstelle")
                frm.Close()
                Exit Sub
            End If
        End If
        ' The init string for this check comes from KunTabGet1MIni. The port is closed again on
        ' both outcomes, because AbrufModemDo opens it for each run.
        FAbruf.MIni = KunTabGet1MIni(True)
        If Not ModemIni(frm, True) Then
            SeriellClose(frm)
            frm.Close()
        Else
            SeriellClose(frm)
            Do
                Do
                    ' An order with OptZeit False runs at once; otherwise the next timed order is
                    ' shown and AbrufWartenLr waits. If it returns False without a cancel, meaning
                    ' LrAbruf fired, the inner loop re-evaluates the orders instead of running
                    ' one.
                    If AbrufSofortNext() Then
                        bSofort = True
                        frm.AName.Text = ""
                        frm.AZeitraum.Text = "Daten-Zeitraum vom  " + FAbruf.ZeitBeg.ToString("dd/MM/yyyy") + "  bis  " + FAbruf.ZeitEnd.ToString("dd/MM/yyyy")
                        LrStatus(True)
                        Exit Do
                    End If
                    If AbrufZeitNext() Then
                        frm.AName.Text = "Wartet auf den Abrufzeitpunkt"
                        frm.AZeitraum.Text = "Daten-Zeitraum vom  " + FAbruf.ZeitBeg.ToString("dd/MM/yyyy") + "  bis  " + FAbruf.ZeitEnd.ToString("dd/MM/yyyy")
                    Else
                        frm.AZeitraum.Text = "Wartet auf einen Abrufauftrag"
                    End If
                    LrStatus(False)
                    If AbrufWartenLr(frm) Then Exit Do
                    If UserBreak(-1) Then Exit Do
                Loop
                If UserBreak(-1) Then Exit Sub
                AbrufModemDo(frm)
                If FAbruf.Fehler Then
                    frm.AStatus.Text = "Letzter Abruf:  Fehler siehe Protokoll"
                Else
                    frm.AStatus.Text = "Letzter Abruf war ok"
                    If bSofort Then Exit Sub
                End If
                ' Marks both orders as handled, so a finished immediate order is not found again
                ' by AbrufSofortNext on the next pass.
                FAbruf.M.OptZeit = True
                FAbruf.L.OptZeit = True
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Waits until FAbruf.AbrZeit is reached or the user cancels, showing the target and current
    ''' time. It sleeps 100 ms per step to keep the form responsive and compares only when the
    ''' whole-second value of Timer changes, about once a second.
    ''' </summary>
    Public Sub AbrufWarten(ByVal frm As FrmAbruf)
        frm.AAZeit.Text = FAbruf.AbrZeit.ToString("dd/MM/yyyy  HH:mm:ss")
        frm.AWarten.Visible = True
        Dim iSek As Integer = CInt(DateAndTime.Timer)
        Do
            Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()
            If UserBreak(-1) Then Exit Do
            Dim iNeu As Integer = CInt(DateAndTime.Timer)
            If iNeu <> iSek Then
                If Now >= FAbruf.AbrZeit Then Exit Do
                iSek = iNeu
                frm.AAktZeit.Text = Now.ToString("dd/MM/yyyy  HH:mm:ss")
            End If
        Loop
        frm.AWarten.Visible = False
    End Sub

    ''' <summary>
    ''' Prepares the line. Ether jobs go to EtherIni. Serial jobs raise DTR, wait for CTS, send AT
    ''' and ATE0, then send the init string MIni1 or MIni2 and require "OK" as the answer. With
    ''' bMessage False, each failure is only noted in LogText, as the station loop needs; with True,
    ''' the user sees message boxes and can retry the CTS check.
    ''' </summary>
    Private Function ModemIni(ByVal frm As FrmAbruf, ByVal bMessage As Boolean) As Boolean
        ' TimeoutRx is read as milliseconds with a default of 1000 and is used as the receive
        ' timeout for the init answer.
        Dim iTimeout As Integer = Integer.Parse(IniFileUtils.ReadConfigString(IniFileUtils.GetIniFileName(""), "Abruf", "TimeoutRx", "1000", True))
        If FAbruf.Ether > 0 Then
            ModemIni = EtherIni(frm)
        Else
            Try
                DTR(frm, True)
                Delay(0.2)
                Do Until CTS(frm)
                    If Not bMessage Then
                        LogText = LogText & "Modeminitial. CTS ist OFF"
                        ModemIni = False
                        Exit Function
                    End If
                    If MsgBox(String.Format("Modem ist nicht angeschlossen oder nicht eingeschaltet (COM {0})", FAbruf.Port), MsgBoxStyle.RetryCancel, "Modem-Initialisierung") = MsgBoxResult.Cancel Then
                        LogText = LogText & "Modeminitial. CTS ist OFF"
                        ModemIni = False
                        Exit Function
                    End If
                Loop
                ' ATE0 turns off command echo, so the later answer holds only the modem reply. The
                ' fixed delays give the modem time, because the answers to these two commands are
                ' not read.
                SeriellSendCr(frm, "AT")
                Delay(0.3)
                SeriellSendCr(frm, "ATE0")
                Delay(0.6)
                If FAbruf.MIni = 2 Then
                    frm.SetTxText("AT" & Einst.MIni2)
                    System.Windows.Forms.Application.DoEvents()
                    ' Receiving is armed before the string is sent, so no early answer character
                    ' is missed. SetTxText comes first and only updates the display.
                    SeriellRx2Z(frm, iTimeout)
                    SeriellSendCr(frm, "AT" & Einst.MIni2)
                Else
                    frm.SetTxText("AT" & Einst.MIni1)
                    System.Windows.Forms.Application.DoEvents()
                    SeriellRx2Z(frm, iTimeout)
                    SeriellSendCr(frm, "AT" & Einst.MIni1)
                End If
                RxWarten(frm)
                frm.SetRxText(RxES1)
                System.Windows.Forms.Application.DoEvents()
                ' The answer must equal "OK" regardless of case; any extra text, or an empty
                ' answer, counts as failure.
                If RxError > 0 Or UCase(RxES1) <> "OK" Then
                    If bMessage Then MsgBox(String.Format("Fehler bei der Modeminitialisierung (COM {0})", FAbruf.Port), MsgBoxStyle.Exclamation, "Modem-Initialisierung")
                    LogText = LogText & "Modeminitial. "
                    If RxError > 0 Then RxErrorLogText() Else LogText = LogText & "no-OK "
                    ModemIni = False
                    Exit Function
                End If
                ModemIni = True
            Catch ex As Exception
                MyLogging.WriteExceptionLog(ex)
                ModemIni = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Arms data-block receiving. Unlike the one- and two-line variants, it calls neither v24flush
    ''' nor resets RxError, so an error set earlier is still in RxError when RxWarten checks it.
    ''' </summary>
    Public Sub SeriellRxData(ByVal frm As FrmAbruf, Optional ByVal iTimeout As Integer = 1000)
        RxAnz = 0
        RxMode = K_RxModeData
        RxZeit = DateAndTime.Timer
        frm.Timer1.Interval = iTimeout
        frm.Timer1.Enabled = True
        v24geterror(frm)
    End Sub

    ''' <summary>
    ''' Arms one-line receiving: clears RxES1, sets the mode, restarts RxZeit and the form timer,
    ''' then discards the result of v24geterror. RxError is reset last.
    ''' </summary>
    Public Sub SeriellRx1Z(ByVal frm As FrmAbruf, Optional ByVal iTimeout As Integer = 1000)
        RxES1 = ""
        RxMode = K_RxMode1Z
        RxZeit = DateAndTime.Timer
        frm.Timer1.Interval = iTimeout
        frm.Timer1.Enabled = True
        v24flush(frm)
        v24geterror(frm)
        RxError = 0
    End Sub

    ''' <summary>
    ''' Same steps as SeriellRx1Z but in dial mode, whose answer continues in two-line state 21.
    ''' </summary>
    Public Sub SeriellRxDial(ByVal frm As FrmAbruf, Optional ByVal iTimeout As Integer = 1000)
        RxES1 = ""
        RxMode = K_RxModeDial
        RxZeit = DateAndTime.Timer
        frm.Timer1.Interval = iTimeout
        frm.Timer1.Enabled = True
        v24flush(frm)
        v24geterror(frm)
        RxError = 0
    End Sub

    ''' <summary>
    ''' Two-line variant. Its timeout parameter is a Short, so it takes values up to 32767 ms.
    ''' </summary>
    Public Sub SeriellRx2Z(ByVal frm As FrmAbruf, Optional ByVal stimeout As Short = 1000)
        RxES1 = ""
        RxMode = K_RxMode2Z
        RxZeit = DateAndTime.Timer
        frm.Timer1.Interval = stimeout
        frm.Timer1.Enabled = True
        v24flush(frm)
        v24geterror(frm)
        RxError = 0
    End Sub

    ''' <summary>
    ''' Closes and reopens the COM port after a failed connection, with a pause of four one-second
    ''' steps. A cancel during the pause returns False. Ether jobs return True without changes.
    ''' LogText gets " ReOpen", plus "-Err" if reopening fails, which the callers treat as fatal for
    ''' the run.
    ''' </summary>
    Public Function SeriellReOpen(ByVal frm As FrmAbruf) As Boolean
        Dim bOk As Boolean = True
        If FAbruf.Ether > 0 Then Return True
        frm.AStatus.Text = "ReOpen COM-Port"
        SeriellClose(frm)
        For i As Short = 0 To 3
            Delay(1)
            If UserBreak(-1) Then Return False
        Next i
        LogText = LogText & " ReOpen"
        If Not SeriellOpen(frm) Then
            LogText = LogText & "-Err"
            bOk = False
        End If
        frm.AStatus.Text = ""
        Return bOk
    End Function

    ''' <summary>
    ''' Blocks until the current answer is complete. It polls the port every 10 ms and feeds each
    ''' received character through RxFilterZeichen. It stops when RxMode is 0, an error bit is set,
    ''' a dial is cancelled or the user breaks. Timer1 is disabled after the loop; the Ether branch
    ''' is handled by EtherRxWarten.
    ''' </summary>
    Private Sub RxWarten(ByVal frm As FrmAbruf)
        If FAbruf.Ether > 0 Then
            EtherRxWarten(frm)
        Else
            If frm.FSerialCom Is Nothing Then Exit Sub
            Do
                Thread.Sleep(10)
                System.Windows.Forms.Application.DoEvents()
                Dim iErr As Short
                If Not v24qempty(frm) Then
                    Dim sDaten As String = frm.FSerialCom.ReadData()
                    Do While RxMode <> 0 AndAlso Len(sDaten) > 0
                        For Each cZeichen As Char In sDaten
                            ' Each character becomes its code from 0 to 255; Convert.ToByte raises
                            ' an OverflowException for codes above 255.
                            Dim iZeichen As Short = Convert.ToByte(cZeichen)
                            If iZeichen >= 0 Then RxFilterZeichen(frm, iZeichen)
                        Next
                        sDaten = frm.FSerialCom.ReadData()
                        If UserBreak(-1) Then Exit Do
                    Loop
                End If
                ' Bit 1 of the port result is masked out, so it never stops receiving; the other
                ' port bits are ORed into RxError. Example: a port result of 3 adds only 2.
                iErr = v24geterror(frm) And Not 1
                If iErr <> 0 Then RxError = RxError Or iErr
                ' Carrier loss while DCDWatch is set is reported as 256 and, like every error,
                ' ends the wait.
                If DCDWatch And Not DCD(frm) Then RxError = RxError Or 256
                If RxError > 0 Then RxMode = 0
                ' While dialing, a pending Break also sets RxMode to 0.
                If RxMode = K_RxModeDial And FAbruf.Break Then RxMode = 0
                If UserBreak(-1) Then Exit Do
            Loop While RxMode > 0
            frm.Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Works through KunTab entries with Quit = K_QuitAbrufen and sets Quit to K_QuitErledigt on
    ''' success, so a repeat pass calls only stations that are still failing. Consecutive Sr entries
    ''' with the same TelNr share one connection: SrDuo keeps the line up for the next entry, and
    ''' SrSkip skips that entry after its predecessor failed.
    ''' </summary>
    Public Sub AbrufStationen(ByVal frm As FrmAbruf)
        FAbruf.SrDuo = False
        FAbruf.SrSkip = False
        FAbruf.SrStat = False
        FAbruf.FehlerLast = False
        Dim iKunde, iNext, iKan As Short
        For iKunde = 0 To KundenAnzahl - 1
            If KunTab(iKunde).Quit = K_QuitAbrufen And Not FAbruf.Break Then
                FAbruf.KundIdx = iKunde
                FAbruf.MIni = KunTab(iKunde).MIni
                FAbruf.Sr = KunTab(iKunde).Sr
                FAbruf.Pass = KunTab(iKunde).Pass
                ' Ether is set per station from its number, so serial and Ether stations can
                ' alternate within one pass.
                FAbruf.Ether = EtherTestTelNr()
                LogText = KunTab(iKunde).Kenn & " "
                If FAbruf.Sr <> 0 Then LogText = LogText & Right(SrAnschlTab(FAbruf.Sr), 2) & " "
                frm.AName.Text = LogText
                ' A result of -1 is handled below as an unknown device: the station is logged and
                ' marked failed without dialing.
                FAbruf.Ger = FGerCfg.GerNameToIndex(KunTab(iKunde).Ger)
                For iKan = 0 To 5
                    FAbruf.Kan(KanNrToAbr(FAbruf.Ger, iKan)) = KunTab(iKunde).Kan(iKan)
                    If iKan = 4 Or iKan = 5 Then
                        If FGerCfg.EGer(FAbruf.Ger).TypNr = 1 Then
                            FAbruf.Kan(KanNrToAbr(FAbruf.Ger, iKan) + 1) = KunTab(iKunde).Kan(iKan)
                        Else
                            FAbruf.Kan(iKan + 2) = False
                        End If
                    End If
                Next iKan
                FAbruf.Prot = 0
                ' A skipped entry keeps Quit = K_QuitAbrufen and is retried on the next pass.
                If FAbruf.SrSkip Then
                    FAbruf.SrSkip = False
                    LogText = LogText & "Wahlwiederholung unzulässig "
                Else
                    FAbruf.FehlerLast = False
                    Dim bVerbFehler As Boolean = False
                    ' With SrDuo set, the line from the previous entry is still open, so ModemIni
                    ' is skipped. Because of the order of this ElseIf chain, an unknown device is
                    ' detected only after the connection check.
                    If Not FAbruf.SrDuo AndAlso Not ModemIni(frm, False) Then
                        bVerbFehler = True
                    ElseIf FAbruf.Ger = -1 Then
                        FAbruf.FehlerLast = True
                        LogText = LogText & KunTab(iKunde).Ger & " unbekannt"
                    ElseIf FAbruf.SrDuo And DCD(frm) Then
                        'Verbindung besteht noch
                    ElseIf Not ModemDial(frm) Then
                        bVerbFehler = True
                    End If
                    ' A connection failure hangs up and reopens the port; if reopening fails,
                    ' Break cancels the whole pass. A following entry with a nonzero Sr and the
                    ' same TelNr is marked with SrSkip and logged as an unpermitted redial.
                    If bVerbFehler Then
                        FAbruf.FehlerLast = True
                        ModemStopp(frm)
                        If Not SeriellReOpen(frm) Then
                            PrintLine(LogFile, LogText)
                            FAbruf.Break = True
                            Exit For
                        End If
                        If FAbruf.Sr <> 0 Then
                            iNext = iKunde + 1
                            If iNext < KundenAnzahl Then
                                If KunTab(iNext).Quit = K_QuitAbrufen And KunTab(iNext).Sr <> 0 And KunTab(iNext).TelNr = KunTab(iKunde).TelNr Then FAbruf.SrSkip = True
                            End If
                        End If
                    End If
                    If Not FAbruf.FehlerLast Then
                        AbrufKanäle(frm)
                        ' IECSrBreak is sent only when the status read on this connection
                        ' succeeded (SrStat).
                        If FAbruf.Sr <> 0 And FAbruf.SrStat Then IECSrBreak(frm)
                        FAbruf.SrDuo = False
                        If FAbruf.Sr <> 0 Then
                            iNext = iKunde + 1
                            If iNext < KundenAnzahl Then
                                If KunTab(iNext).Quit = K_QuitAbrufen And KunTab(iNext).Sr <> 0 And KunTab(iNext).TelNr = KunTab(iKunde).TelNr Then FAbruf.SrDuo = True
                            End If
                        End If
                        ' The connection stays up for the next entry with the same TelNr. If a
                        ' channel failed and the status read had not succeeded, the line is
                        ' dropped and that next entry is skipped instead.
                        If FAbruf.SrDuo Then
                            If FAbruf.FehlerLast Then
                                If Not FAbruf.SrStat Then
                                    FAbruf.SrSkip = True
                                    ModemStopp(frm)
                                End If
                            End If
                        Else
                            ModemStopp(frm)
                        End If
                    End If
                    ' Only a station without error is set to K_QuitErledigt. Fehler makes
                    ' AbrufModemDo run another pass for the remaining stations.
                    If FAbruf.FehlerLast Then
                        FAbruf.Fehler = True
                    Else
                        KunTab(iKunde).Quit = K_QuitErledigt
                    End If
                End If
                PrintLine(LogFile, LogText)
            End If
        Next iKunde
    End Sub

    ''' <summary>
    ''' Reads one station or device in a fixed order. First comes the status read, when Sr is
    ''' nonzero and no connection is carried over (the If works bitwise: Sr And Not SrDuo equals Sr
    ''' when SrDuo is False and 0 when it is True). Then channels 1 to 7 are read in order, stopping
    ''' at the first failure. Time sync on channel 0 comes last.
    ''' </summary>
    Private Sub AbrufKanäle(ByVal frm As FrmAbruf)
        If FAbruf.Sr And Not FAbruf.SrDuo Then
            FAbruf.SrStat = False
            LogText = LogText & "M "
            AbrufSrStatus(frm)
            If Not FAbruf.FehlerLast Then FAbruf.SrStat = True
        End If
        Dim iKan As Short
        For iKan = 1 To 7
            If FAbruf.Kan(iKan) And Not FAbruf.FehlerLast Then
                FAbruf.Kanal = iKan
                LogText = LogText & "K" & iKan.ToString("00")
                AbrufKanal(frm)
            End If
        Next iKan
        ' "ok" is appended only if every selected channel succeeded.
        If Not FAbruf.FehlerLast Then LogText = LogText & "ok  "
        iKan = 0
        If FAbruf.Kan(iKan) And Not FAbruf.FehlerLast Then
            FAbruf.Kanal = iKan
            LogText = LogText & "Z "
            AbrufZeitSync(frm)
            ' FehlerLast is cleared after the time sync, so a failed sync leaves its text in
            ' LogText but does not mark the station as failed.
            FAbruf.FehlerLast = False
        End If
    End Sub

    ''' <summary>
    ''' Dials the station. It builds ATD plus a tone or pulse letter and the number, then makes up
    ''' to six attempts; each sends the dial string, waits for the modem answer and polls DCD. It
    ''' returns True with DCDWatch set once carrier is seen. An RxError or a cancel ends it at once
    ''' with False.
    ''' </summary>
    Private Function ModemDial(ByVal frm As FrmAbruf) As Boolean
        Dim sWahl As String
        Dim iWarte As Short
        Dim iTimeout As Integer = Integer.Parse(IniFileUtils.ReadConfigString(IniFileUtils.GetIniFileName(""), "Abruf", "TimeoutRx", "1000", True))
        If FAbruf.Ether > 0 Then Return EtherDial(frm)
        Delay(0.8)
        DTR(frm, True)
        ' MTon 1 dials without a letter, any other nonzero value with T, and 0 with P. Example:
        ' MTon 2 and number 0815 give "ATDT0815".
        If Einst.MTon = 1 Then
            sWahl = "ATD" & TelNummer()
        Else
            sWahl = "ATD" & If(Einst.MTon <> 0, "T", "P") & TelNummer()
        End If
        For iVersuch As Integer = 0 To 5
            frm.SetTxText(sWahl)
            frm.SetRxText("")
            System.Windows.Forms.Application.DoEvents()
            SeriellRxDial(frm, iTimeout)
            SeriellSendCr(frm, sWahl)
            RxWarten(frm)
            If UserBreak(-1) Then Return False
            frm.SetRxText(RxES1)
            System.Windows.Forms.Application.DoEvents()
            If RxError > 0 Then
                LogText = LogText & "Dial-"
                RxErrorLogText()
                Return False
            End If
            ' The carrier wait depends on the answer: with "CONNECT" anywhere in RxES1, ignoring
            ' case, it polls 20 times every 0.5 s, about 10 s; otherwise 6 times, about 3 s.
            iWarte = If(InStr(1, RxES1, "CONNECT", CompareMethod.Text) = 0, 6, 20)
            Do
                Delay(0.5)
                If DCD(frm) Then Exit Do
                iWarte = iWarte - 1
            Loop While iWarte <> 0
            ' A final check one second later decides whether another dial attempt follows.
            Delay(1)
            If DCD(frm) Then Exit For
        Next iVersuch
        If DCD(frm) Then
            LogText = LogText & RxES1 & " "
            RxError = 0
            DCDWatch = True
            Return True
        Else
            LogText = LogText & RxES1 & " DCD ist OFF"
            Return False
        End If
    End Function

    ''' <summary>
    ''' Lists every station still at K_QuitAbrufen, that is, each one that failed or was skipped in
    ''' the last pass.
    ''' </summary>
    Private Sub ErgebnisStationen()
        For Each oKunde As KundenTyp In KunTab
            If oKunde.Quit = K_QuitAbrufen Then PrintLine(LogFile, oKunde.Kenn)
        Next
    End Sub

    ''' <summary>
    ''' Returns the number for the current station. KundIdx -1, set by the single-call routines,
    ''' selects Kunde; otherwise the KunTab entry is used. A nonempty MAmt is prefixed with ", ";
    ''' for example, MAmt "0" and TelNr "12345   " give "0, 12345".
    ''' </summary>
    Private Function TelNummer() As String
        Dim sAmt As String = ""
        If Len(Einst.MAmt) > 0 Then sAmt = Einst.MAmt & ", "
        If FAbruf.KundIdx >= 0 Then
            Return sAmt & RTrim(KunTab(FAbruf.KundIdx).TelNr)
        Else
            Return sAmt & RTrim(Kunde.TelNr)
        End If
    End Function

    ''' <summary>
    ''' Prepares a direct reading by raising DTR. With a Bluetooth adapter configured, it checks
    ''' that the default rate has an entry in sDBlueTab, asks the user if CTS is off, and sends that
    ''' entry. False stops the reading; on success RxError is cleared.
    ''' </summary>
    Private Function KabelTest(ByVal frm As FrmAbruf) As Boolean
        DTR(frm, True)
        Delay(0.2)
        If Einst.bDBlue Then
            If FGerCfg.sDBlueTab(Einst.DBaud) = "" Then
                MsgBox("Eingestellte Baudrate wird derzeit mittels Bluetooth-Adapter nicht unterstützt.", MsgBoxStyle.Exclamation, "Kabeltest")
                Return False
            End If
            If Not CTS(frm) Then
                If MsgBox("Bluetooth-Adapter meldet 'Keine Verbindung'. Trotzdem einlesen ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Kabeltest") = MsgBoxResult.No Then Return False
            End If
            Delay(0.05)
            v24write(frm, FGerCfg.sDBlueTab(Einst.DBaud), CShort(Len(FGerCfg.sDBlueTab(Einst.DBaud))))
            Delay(0.05)
        End If
        RxError = 0
        Return True
    End Function

    ''' <summary>
    ''' Ends the connection. Ether jobs go to EtherStopp. With MEnde 0, DTR is dropped and a CR
    ''' sent. Otherwise "+++" is sent with a pause of over a second before and after it, as the
    ''' escape sequence needs, then ATH, then DTR is dropped. It then waits for DCD to fall and for
    ''' the configured pause MWaitA. Errors are logged and shown, not passed on.
    ''' </summary>
    Public Sub ModemStopp(ByVal frm As FrmAbruf)
        Try
            If FAbruf.Ether > 0 Then
                EtherStopp(frm)
                Exit Sub
            End If
            DCDWatch = False
            If Einst.MEnde = 0 Then
                DTR(frm, False)
                Delay(0.5)
                SeriellSend(frm, vbCr)
            Else
                Delay(1.1)
                frm.SetTxText("+++")
                SeriellSend(frm, "+++")
                Delay(1.1)
                frm.SetTxText("+++ ATH")
                SeriellSendCr(frm, "ATH")
                Delay(0.1)
                DTR(frm, False)
                If UserBreak(-1) Then Exit Sub
            End If
            ' Polls DCD up to 41 times every 0.5 s, about 20 s, waiting for the line to drop.
            For iDcd As Short = 0 To 40
                Delay(0.5)
                If Not DCD(frm) Then Exit For
            Next iDcd
            Delay(1)
            If Einst.MWaitA <> 0 And Not FAbruf.Break Then
                frm.AStatus.Text = "Wartezeit nach Abruf läuft."
                ' The loop runs MWaitA + 1 times, so MWaitA 5 waits about 6 s. It is skipped when
                ' Break is already set, and a cancel during it cuts it short.
                For iSek As Short = 0 To Einst.MWaitA
                    Delay(1)
                    If UserBreak(-1) Then Exit For
                Next iSek
                frm.AStatus.Text = ""
            End If
            v24flush(frm)
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            MsgBox("Fehler beim Trennen der Verbindung aufgetreten", MsgBoxStyle.Information, "ModemStopp")
        End Try
    End Sub

    ''' <summary>
    ''' Reads one channel into a telegram file and hands it on. It checks that the channel exists
    ''' and the message list has room, then writes a new TELEGRAM_*.TMP via IEC or FTL. It fills
    ''' ModAuswert.Auftrag, indexes it through MoTeDll or MoTeAswDll, stores it under the chosen
    ''' naming, runs the Excel evaluation and passes the result to LrNeuData. Failures set
    ''' FehlerLast and add text to LogText.
    ''' </summary>
    Private Sub AbrufKanal(ByVal frm As FrmAbruf)
        If FAbruf.Kanal > FGerCfg.EGer(FAbruf.Ger).KanAnzahl Then
            LogText = LogText & "ist nicht definiert"
        ElseIf FAbruf.EintragNr >= K_MlMaxE Or FAbruf.DateiNr >= K_MlMaxD Then
            ' A full list stops not only this station but the whole run, through Break.
            LogText = LogText & "MELDLIST ist voll ! Autom. Abbruch"
            FAbruf.FehlerLast = True
            FAbruf.Break = True
        Else
            Dim sMopDatei As String = ""
            Dim sTelDatei, sSavDatei As String
            Dim bOk As Boolean
            ' The MOP name is chosen before any reading, because GetNextMOPName may switch
            ' Namensgebung to 1 and so change the Select Case further down.
            If Einst.Namensgebung = 0 Then
                sMopDatei = Einst.VDaten & "\" & GetNextMOPName(Einst.VDaten & "\")
            End If
            ' The random part makes each telegram file name unique.
            sTelDatei = System.IO.Path.Combine(Einst.VDaten, String.Format("TELEGRAM_{0}.TMP", System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetRandomFileName())))
            sSavDatei = System.IO.Path.Combine(Einst.VDaten, "TELEGRAM.SAV")
            ' For device type 1, channel 4 right after channel 3, or channel 6 after 5, reads no
            ' new data. It copies the previous channel's file, still named in Auftrag.Quelle, and
            ' sets mZwei.
            If FGerCfg.EGer(FAbruf.Ger).TypNr = 1 And (FAbruf.Kanal = 4 And FAbruf.Kan(3) Or FAbruf.Kanal = 6 And FAbruf.Kan(5)) Then
                mZwei = True
                If Not DateiCopyOM(ModAuswert.Auftrag.Quelle.ToString(), sTelDatei) Then
                    LogText = LogText & sTelDatei & " nicht kopierbar"
                    FAbruf.FehlerLast = True
                    Exit Sub
                End If
            Else
                If FileExist(sTelDatei) Then
                    If FileExist(sSavDatei) Then System.IO.File.Delete(sSavDatei)
                    If DateiCopyOM(sTelDatei, sSavDatei) Then System.IO.File.Delete(sTelDatei)
                End If
                ' DelTmpTel defaults to True; it then removes TELEGRAM.SAV and all earlier
                ' TELEGRAM_*.TMP files before the new file is created.
                Dim bDelTmp As Boolean = Boolean.Parse(IniFileUtils.ReadConfigString(IniFileUtils.GetIniFileName(""), "Settings", "DelTmpTel", True.ToString(), True))
                If bDelTmp Then
                    If FileExist(sSavDatei) Then System.IO.File.Delete(sSavDatei)
                    For Each sDatei As String In System.IO.Directory.GetFiles(Einst.VDaten, "TELEGRAM_*.TMP")
                        If FileExist(sDatei) Then System.IO.File.Delete(sDatei)
                    Next
                End If
                If Not DateiTWOpen(sTelDatei, DataFile, True) Then
                    LogText = LogText & sTelDatei & " konnte nicht angelegt werden"
                    FAbruf.FehlerLast = True
                    Exit Sub
                End If
                ' The wake-up is tried up to three times, with zeros sent on the first try, or on
                ' every try for type 0. The ini value Weckpause is in milliseconds: the default
                ' 500 becomes 0.5 s, which IECKanalWecken takes as the sign to use the device's
                ' own WeckPause.
                If FAbruf.Prot = 0 Then
                    Dim iWeckpause As Integer = Integer.Parse(IniFileUtils.ReadConfigString(IniFileUtils.GetIniFileName(""), "Abruf", "Weckpause", "500", True))
                    For iVersuch As Short = 1 To 3
                        IECKanalWecken(frm, iVersuch = 1 Or FGerCfg.EGer(FAbruf.Ger).TypNr = 0, iWeckpause / 1000)
                        If UserBreak(-1) Then
                            FAbruf.FehlerLast = True
                            Exit For
                        End If
                        ' A type 0 device answering with "?0" switches this channel to FTL by
                        ' setting Prot to 1.
                        If FGerCfg.EGer(FAbruf.Ger).TypNr = 0 And InStr(1, RxES1, "?0", CompareMethod.Text) <> 0 Then
                            FAbruf.Prot = 1
                            Exit For
                        End If
                        If RxError = 0 Then Exit For
                        If iVersuch = 3 Then
                            RxErrorLogText()
                            FAbruf.FehlerLast = True
                        End If
                        ' The one-second pause is added only when the error was not a timeout (bit
                        ' 128).
                        If (RxError And 128) = 0 Then Delay(1)
                    Next iVersuch
                End If
                If FAbruf.Prot = 0 And Not FAbruf.FehlerLast Then IECKanalDaten(frm)
                If FAbruf.Prot = 1 And Not FAbruf.FehlerLast Then
                    Delay(0.1)
                    v24geterror(frm)
                    ' The FTL port settings are used only for the FTL exchange, and the IEC ones
                    ' are restored afterwards.
                    v24setparams(frm, FTLProt, FGerCfg.BaudTab(FAbruf.Baud))
                    FTLKanal(frm)
                    v24setparams(frm, IECProt, FGerCfg.BaudTab(FAbruf.Baud))
                End If
                ' The telegram file is closed before evaluation, also after a failure; a failed
                ' channel stops here without indexing.
                FileClose(DataFile)
                If FAbruf.FehlerLast Then Exit Sub
            End If
            ' Each string field is paired with its length. After the evaluation, Ziel is read back
            ' as Left(Ziel, LenZiel).
            With ModAuswert.Auftrag
                .LenQuelle = Len(sTelDatei)
                .Quelle = sTelDatei
                .LenZiel = 0
                .Ziel = ""
                .GerName = FGerCfg.EGer(FAbruf.Ger).Name
                .EOS1 = 0
                .GerTypNr = FGerCfg.EGer(FAbruf.Ger).TypNr
                .KanNr = FAbruf.Kanal
                .LenKanDatenNr = Len(FGerCfg.EKan(FAbruf.Ger, FAbruf.Kanal).DatenNr)
                .KanDatenNr = FGerCfg.EKan(FAbruf.Ger, FAbruf.Kanal).DatenNr
                .LenKanName = Len(FGerCfg.EKan(FAbruf.Ger, FAbruf.Kanal).Name)
                .KanName = FGerCfg.EKan(FAbruf.Ger, FAbruf.Kanal).Name
                .Fehler = 0
                .LenFehlerText = 0
                .LenVersorger = Len(RTrim(Liz.Firma))
                .Versorger = Liz.Firma
            End With
            MoTeDll.IndexNew(ModAuswert.Auftrag)
            ' Types 2 and above are indexed by MoTeAswDll; types 0 and 1 by MoTeDll with
            ' KanalIndexAuswertung set to 1.
            If ModAuswert.Auftrag.GerTypNr >= 2 Then
                MoTeAswDll.IndexAdd(ModAuswert.Auftrag)
            Else
                ModAuswert.Auftrag.KanalIndexAuswertung = 1
                MoTeDll.IndexAdd(ModAuswert.Auftrag)
            End If
            If ModAuswert.Auftrag.Fehler <> 0 Then LogText = LogText & "I:" & Left(ModAuswert.Auftrag.FehlerText, ModAuswert.Auftrag.LenFehlerText)
            bOk = False
            ' Namensgebung 0 writes the MOP file named above; 1 and every other value call
            ' IndexToChemnitz with mode 1 or 2.
            Select Case Einst.Namensgebung
                Case 0
                    bOk = True
                    MeldToMop(sMopDatei)
                Case 1
                    bOk = IndexToChemnitz(FAbruf.Kanal, FAbruf.Intervall, 1)
                Case Else
                    bOk = IndexToChemnitz(FAbruf.Kanal, FAbruf.Intervall, 2)
            End Select
            ' An indexing error stops before the Excel step; its text is already in LogText.
            If ModAuswert.Auftrag.Fehler <> 0 Then Exit Sub
            ModAuswert.Auftrag.Fehler = 0
            ModAuswert.Auftrag.LenFehlerText = 0
            ' Types 2 and 3 use AswExcel and types 0 and 1 use AuswertungExcel; any other type
            ' ends here without evaluation or LrNeuData.
            If ModAuswert.Auftrag.GerTypNr = 2 Or ModAuswert.Auftrag.GerTypNr = 3 Then
                MoTeAswDll.AswExcel(ModAuswert.Auftrag)
            ElseIf ModAuswert.Auftrag.GerTypNr = 0 Or ModAuswert.Auftrag.GerTypNr = 1 Then
                MoTeDll.AuswertungExcel(ModAuswert.Auftrag)
            Else
                Exit Sub
            End If
            If ModAuswert.Auftrag.LenFehlerText <> 0 Then
                LogText = LogText & "E:" & Left(ModAuswert.Auftrag.FehlerText, ModAuswert.Auftrag.LenFehlerText)
            Else
                If Not LrNeuData(Left(ModAuswert.Auftrag.Ziel, ModAuswert.Auftrag.LenZiel)) Then LogText = LogText & "NEUDATA.TLR-Fehler "
            End If
        End If
    End Sub

    'Ablaufsteuerungen

    Public FAbruf As AbrufTyp

    ''' <summary>
    ''' One order (M, L or P in AbrufTyp): data range, selection flag, OptZeit and the run time.
    ''' AbrZeit Date.MinValue means no scheduled time; OptZeit False means the order runs at once,
    ''' as AbrufSofortNext checks.
    ''' </summary>
    Public Structure AbrAuftragTyp
        Dim ZeitBeg As Date 'Zeitpunkt ab wann die MS aufgebaut werden soll
        Dim ZeitEnd As Date 'Zeitpunkt bis wohin die Daten aufgebaut werden sollen
        Dim OptMark As Boolean
        Dim OptZeit As Boolean
        Dim AbrZeit As Date 'Termin für Abruf (0=sofort, optimaler Zeitpunkt)
        <VBFixedString(1)>
        Dim Intervall As String
        ''' <summary>
        ''' Gives the one-character interval a NUL default. AbrufTyp.Initialize calls it only while
        ''' Intervall is still Nothing.
        ''' </summary>
        Public Sub Initialize()
            Intervall = New String(vbNullChar, 1)
        End Sub
    End Structure

    ''' <summary>
    ''' Job state: defaults for direct reading (the D fields), the three orders, the job being run,
    ''' retry and error flags, and the station being called. FAbruf holds the instance that the
    ''' routines in this module read and change.
    ''' </summary>
    Public Structure AbrufTyp
        Dim IstGeladen As Boolean
        Dim Break As Boolean     'True, falls Abbruch angefordert ist
        Dim DZeitBeg As Date    'default-Zeitbereich und Kunden
        Dim DZeitEnd As Date
        Dim DGer As Short
        <VBFixedArray(5)>
        Dim DKan() As Boolean
        <VBFixedString(6)>
        Dim DPass As String
        Dim M As AbrAuftragTyp
        Dim L As AbrAuftragTyp
        Dim P As AbrAuftragTyp

        '<< aktueller Auftrag
        Dim OptMark As Boolean
        Dim OptZeit As Boolean
        Dim AbrZeit As Date
        <VBFixedString(1)>
        Dim Auslöser As String 'M (Minuten-); L (LR-); T (Tages-)
        <VBFixedString(1)>
        Dim Intervall As String 'E (Einmal-); T (Täglich)
        Dim Port As Short
        Dim Baud As Short 'Gewähltes Baud aus Settings
        Dim ZeitBeg As Date 'Daten-Zeitbereich
        Dim ZeitEnd As Date
        Dim Modem As Boolean
        Dim Einzel As Boolean
        '>> aktueller Auftrag

        Dim Repeat As Short
        ''' <summary>
        ''' Fehler marks the run as failed (any station failed or was cancelled); FehlerLast marks
        ''' only the current station or channel and is reset per station.
        ''' </summary>
        Dim Fehler As Boolean
        Dim KundIdx As Short

        'Angewählte Station
        Dim Ether As Short
        Dim MIni As Short
        Dim Sr As Short
        Dim SrDuo As Boolean
        Dim SrSkip As Boolean
        Dim SrStat As Boolean
        Dim Ger As Short 'GerätIndex in GerTab (für Env)
        ''' <summary>
        ''' Kan(0) selects the time sync and Kan(1) to Kan(7) the data channels that AbrufKanäle
        ''' reads.
        ''' </summary>
        <VBFixedArray(7)>
        Dim Kan() As Boolean
        <VBFixedString(6)>
        Dim Pass As String
        Dim Prot As Short '0=Wecken; 1=Wecken.FTL; 2-3=MNr=2/3; 4:EVUM40; 5:ABBManager; 9=Sofort
        Dim FehlerLast As Boolean
        ''' <summary>
        ''' Set once any answer arrived at the current rate; AbrufDirekt stops its baud search when
        ''' it is True.
        ''' </summary>
        Dim BaudOk As Boolean

        ''' <summary>
        ''' Kanal is the channel being read; AbrufKanal checks EintragNr and DateiNr against
        ''' K_MlMaxE and K_MlMaxD.
        ''' </summary>
        Dim Kanal As Short
        Dim EintragNr As Short
        Dim DateiNr As Short

        Dim FCBTrace As VBCallBacks.CB_String 'Aktuelle Prot-Trace-Routine
        ''' <summary>
        ''' Structures get no field initializers, so this must run before use. It also reallocates
        ''' DKan and Kan, which clears every channel selection, and fills DPass and Pass with NUL
        ''' characters. Callers such as AbrufZeitNext and AbrufSofortNext therefore lose these
        ''' fields, and they are set again per station. The orders M, L and P keep their interval,
        ''' which AbrufSofortNext and AbrufZeitNext copy; only an unset one gets the NUL default.
        ''' </summary>
        Public Sub Initialize()
            If M.Intervall Is Nothing Then M.Initialize()
            If L.Intervall Is Nothing Then L.Initialize()
            If P.Intervall Is Nothing Then P.Initialize()
            ReDim DKan(5)
            ReDim Kan(7)
            DPass = New String(vbNullChar, 6)
            Auslöser = New String(vbNullChar, 1)
            Intervall = New String(vbNullChar, 1)
            Pass = New String(vbNullChar, 6)
        End Sub
    End Structure


    'Filter (z.Zt. NUR TTGW vorgesehen)
    Private Filter As FilterTyp
    ''' <summary>
    ''' Date filter for FTL lines. Schritt 0 passes everything; 1 drops records after DatumEnd; 2
    ''' keeps records until one lies before DatumBeg; 3 rejects the rest. Status is the current
    ''' decision and also applies to the lines between records.
    ''' </summary>
    Public Structure FilterTyp
        Dim Schritt As Short 'N=1,2,3()
        Dim Status As Boolean 'F/T
        Dim DatumBeg As String
        Dim DatumEnd As String
    End Structure

    'programmierte Zeichenfolge
    Private Function AnfrageString(ByVal RohAnfrage As String) As String
        Dim ZielAnfrage As String = ""

        ' A password goes in only when Sr is 0, Pass is not "000000", the request starts with "/?"
        ' and the device type is not 0. A "P000000" placeholder right after "/?" is replaced;
        ' otherwise "P" and the password are inserted after "/?". Example: "/?ABC" with password X
        ' becomes "/?P" & X & "ABC".
        If FAbruf.Sr = 0 And Len(RohAnfrage) > 2 Then 'Passwort nur bei Stationsbetrieb einsetzen
            If ((FAbruf.Pass <> "000000") And (Left(RohAnfrage, 2) = "/?")) And FGerCfg.EGer(FAbruf.Ger).TypNr <> 0 Then 'falls vorhanden, PW aus .lpr einsetzen
                Dim iStart As Short = 2
                If Len(RohAnfrage) > 9 Then If Mid(RohAnfrage, 3, 7) = "P000000" Then iStart = 9
                'Gerät ist selektiv adressierbar und Abrufpasswort ist von[000000] abweichend und Anfrage beginnt mit "/?"
                'VC_Geräte und APZ-115 haben kein Passwort und werden hier übersprungen
                RohAnfrage = Left(RohAnfrage, 2) & "P" & FAbruf.Pass & Right(RohAnfrage, Len(RohAnfrage) - iStart)
            End If
        End If

        Dim eAktDate As Date = FAbruf.ZeitEnd
        Dim eAltDate As Date = FAbruf.ZeitBeg

        ' A trailing "D" is replaced by two six-digit ddMMyy dates, the end and then the begin,
        ' twelve digits in all.
        If Right(RohAnfrage, 1) = "D" Then
            ' For type 1 devices other than "MAZ ", a range ending today has its end moved back
            ' one day while the time of day is not past ATgw o'clock and begin lies before end.
            ' Periodic orders (Auslöser "P") move the begin back as well.
            If Today = FAbruf.ZeitEnd And FGerCfg.EGer(FAbruf.Ger).TypNr = 1 And FGerCfg.EGer(FAbruf.Ger).Name <> "MAZ " Then 'Datenverschiebung erst nach Mitternacht und bei VC
                If System.DateTime.Compare(TimeOfDay, TimeSerial(Einst.ATgw, 0, 0)) <= 0 And FAbruf.ZeitBeg < FAbruf.ZeitEnd Then 'Tageswechsel nach Geräteuhr
                    eAktDate = DateAdd(DateInterval.Day, -1, FAbruf.ZeitEnd)
                    If FAbruf.Auslöser = "P" Then eAltDate = DateAdd(DateInterval.Day, -1, FAbruf.ZeitBeg) 'Periodisch
                End If
            End If

            ' For periodic orders on "VC2 ", "VC3 " and "VCC " that end today, one day is added;
            ' when the shift above also applied, the end returns to today.
            If FAbruf.Auslöser = "P" And Today = FAbruf.ZeitEnd And (FGerCfg.EGer(FAbruf.Ger).Name = "VC2 " Or FGerCfg.EGer(FAbruf.Ger).Name = "VC3 " Or FGerCfg.EGer(FAbruf.Ger).Name = "VCC ") Then
                '.. bei periodischem Abruf einen Tag zulegen, damit die VC-Uhr den aktuellen Tag anzeigt
                eAktDate = DateAdd(DateInterval.Day, 1, eAktDate)
            End If
            ZielAnfrage = Left(RohAnfrage, Len(RohAnfrage) - 1) & eAktDate.ToString("ddMMyy") & eAltDate.ToString("ddMMyy")

        ElseIf Right(RohAnfrage, 1) = "U" Then

            ' A trailing "U" becomes the UTC text from WaitAndGetUtc plus "S", followed by what
            ' BildeStringBC returns for the string so far.
            ZielAnfrage = Left(RohAnfrage, Len(RohAnfrage) - 1) & WaitAndGetUtc() & "S"
            ZielAnfrage = ZielAnfrage & BildeStringBC(ZielAnfrage)
        Else
            ZielAnfrage = RohAnfrage
        End If

        ZielAnfrage = ZielAnfrage & "!"

        ' With a nonzero Sr, "P", the password, "G" and Sr are inserted after the first two
        ' characters, after "!" was added. Example: "/?ABC" with Sr 3 gives "/?P" & Pass &
        ' "G3ABC!".
        If FAbruf.Sr > 0 And Len(RohAnfrage) > 2 Then
            ZielAnfrage = Left(ZielAnfrage, 2) & "P" & FAbruf.Pass & "G" & FAbruf.Sr.ToString & Right(ZielAnfrage, Len(ZielAnfrage) - 2)
        End If
        AnfrageString = ZielAnfrage
    End Function

    ''' <summary>
    ''' Spins on v24tempty without sleeping or calling DoEvents until it returns True.
    ''' </summary>
    Private Sub TxEndeWarten(ByVal frm As FrmAbruf)
        Do Until v24tempty(frm)
        Loop
    End Sub

    ''' <summary>
    ''' Entry point for a run from the form. It locks the buttons and resets Fehler, Break and
    ''' BaudOk, then branches to a single call, modem mode or direct reading and shows the outcome.
    ''' The buttons are released at the end in every branch.
    ''' </summary>
    Public Sub AbrufAbruf(ByVal frm As FrmAbruf)
        'Control-Initialisierung vor Abruf
        frm.AWarten.Visible = False
        frm.AStatus.Text = ""
        frm.SetTxText("")
        frm.SetRxText("")
        frm.BefAbbrechen.Enabled = True
        frm.BefProtokoll.Enabled = False
        frm.BefSchließen.Enabled = False

        'Initialisierung vor Abruf
        FAbruf.Fehler = False 'Kopf setzt dies zurück
        FAbruf.Break = False 'Kopf setzt dies zurück
        FAbruf.BaudOk = False

        If FAbruf.Modem Then
            If FAbruf.Einzel Then
                frm.AName.Text = "Einzelne Messstelle abrufen"
                frm.AZeitraum.Text = "Daten-Zeitraum vom  " + FAbruf.ZeitBeg.ToString("dd/MM/yyyy") + "  bis  " + FAbruf.ZeitEnd.ToString("dd/MM/yyyy")

                AbrufEinzel(frm)

                If FAbruf.Fehler Then
                    frm.AStatus.Text = "Fertig,    Fehler siehe Protokoll"
                Else
                    frm.AStatus.Text = "Fertig,   ok"
                End If
            Else
                frm.AName.Text = "Vorbereitung zum Abruf über Modem"
                frm.AZeitraum.Text = ""
                ' Captured before AbrufModem, which sets M.OptZeit back to True. The cancel text
                ' is shown only when M.OptZeit was already True on entry.
                Dim Abgebrochen As Boolean = Not FAbruf.M.OptZeit

                AbrufModem(frm)

                If Not Abgebrochen Then
                    frm.AName.Text = "Abrufbereitschaft abgebrochen !"
                End If
            End If
        Else
            frm.AName.Text = "Direkteinlesung"
            frm.AZeitraum.Text = "Daten-Zeitraum vom  " + FAbruf.ZeitBeg.ToString("dd/MM/yyyy") + "  bis  " + FAbruf.ZeitEnd.ToString("dd/MM/yyyy")

            AbrufDirekt(frm)
            If FAbruf.Fehler Then
                frm.AStatus.Text = "Fertig,    Fehler siehe Protokoll"
            Else
                frm.AStatus.Text = "Fertig,   ok"
            End If
        End If

        frm.BefProtokoll.Enabled = True
        frm.BefSchließen.Enabled = True
        frm.BefAbbrechen.Enabled = False
    End Sub

    ''' <summary>
    ''' Arms FTL receiving. It sets no interval, so Timer1 keeps the one set by the last arming
    ''' call.
    ''' </summary>
    Public Sub SeriellRxFTL(ByVal frm As FrmAbruf)
        RxError = 0
        RxAnz = 0
        RxMode = K_RxModeFTL
        RxZeit = DateAndTime.Timer
        frm.Timer1.Enabled = True
        v24flush(frm)
        v24geterror(frm)
    End Sub

    ''' <summary>
    ''' Reads a channel over FTL as a fixed sequence of commands, each checked for FehlerLast before
    ''' the next: S0000, F0000, a device- and channel-dependent F command, the date filter, a second
    ''' F command whose lines are filtered, and finally A through FTLEnde.
    ''' </summary>
    Public Sub FTLKanal(ByVal frm As FrmAbruf)
        Filter.Schritt = 0
        Dim sBefehl As String = "S0000"
        FTLZeile(frm, sBefehl)
        If FAbruf.FehlerLast Then Exit Sub
        ' BaudOk is set as soon as the first FTL line got an answer.
        FAbruf.BaudOk = True
        sBefehl = "F0000"
        FTLBefehl(frm, sBefehl)
        If FAbruf.FehlerLast Then Exit Sub
        ' TTGW uses F0001 for every channel; other devices use F0011 for channel 2.
        If FGerCfg.EGer(FAbruf.Ger).Name = "TTGW" Then
            sBefehl = "F0001"
        Else
            sBefehl = If(FAbruf.Kanal = 2, "F0011", "F0001")
        End If
        FTLBefehl(frm, sBefehl)
        If FAbruf.FehlerLast Then Exit Sub
        ' The filter is armed only here, so only the lines of the following command are limited to
        ' the date range.
        FilterDatumSet()
        If FGerCfg.EGer(FAbruf.Ger).Name = "TTGW" Then
            sBefehl = If(FAbruf.Kanal = 2, "F0003", "F0002")
        Else
            sBefehl = If(FAbruf.Kanal = 2, "F0012", "F0002")
        End If
        FTLBefehl(frm, sBefehl)
        If FAbruf.FehlerLast Then Exit Sub
        sBefehl = "A"
        FTLEnde(frm, sBefehl)
    End Sub

    ''' <summary>
    ''' Sends one FTL line and reads its answer, up to four tries. A reply not starting with "?"
    ''' counts as success. A "?" code of 8 or more is final, and 8 is logged as a missing channel. A
    ''' lower code, or a "?" reply of up to two characters, resends Tx. No answer or an error waits
    ''' 0.8 s and sends "?00" instead. Example: "?03" followed by a normal line succeeds on the
    ''' second try.
    ''' </summary>
    Private Sub FTLZeile(ByVal frm As FrmAbruf, ByRef Tx As String)
        Dim iVersuch As Short
        Dim sZeile As String = Tx
        Dim iFehlerNr As Short
        For iVersuch = 1 To 4
            frm.SetTxText(sZeile)
            System.Windows.Forms.Application.DoEvents()
            SeriellRxFTL(frm)
            SeriellSendCr(frm, sZeile)
            RxWarten(frm)
            If Not FAbruf.Modem Then Delay(0.1)
            If RxError = 0 And RxAnz > 0 Then
                If Left(RxES2.Value, 1) = "?" Then
                    If RxAnz > 2 Then
                        ' Val reads the two characters after "?"; "?12" gives 12, and Val stops at
                        ' the first non-digit.
                        iFehlerNr = CShort(Val(Mid(RxES2.Value, 2, 2)))
                        If iFehlerNr >= 8 Then
                            If iFehlerNr = 8 Then
                                LogText = LogText & "?08 Kanal nicht vorhanden"
                            Else
                                LogText = LogText & "FTL-Prot-Fehler ?" & iFehlerNr.ToString("00")
                            End If
                            FAbruf.FehlerLast = True
                            Exit Sub
                        End If
                    End If
                    sZeile = Tx
                Else
                    Exit Sub
                End If
            Else
                Delay(0.8)
                sZeile = "?00"
            End If
        Next iVersuch
        ' After all four tries, the last RxError is logged, or the repeat text if answers kept
        ' arriving.
        If RxError <> 0 Then
            RxErrorLogText()
        Else
            LogText = LogText & "Tx/Rx mehrfach wiederholt"
        End If
        FAbruf.FehlerLast = True
    End Sub

    ''' <summary>
    ''' Runs one FTL command to its end, checking each answer line with K23Test. A line with bits 16
    ''' and 256 set is written if the date filter lets it through, and the next line is requested
    ''' with "*". Any other line is requested again with "?06", and three in a row abort. The loop
    ''' ends when K23Test sets bit 1 or the filter reaches step 3. Tx is ByRef and changes for the
    ''' caller.
    ''' </summary>
    Private Sub FTLBefehl(ByVal frm As FrmAbruf, ByRef Tx As String)
        Dim iFehler As Short = 0
        Dim iStatus As Short
        Do
            FTLZeile(frm, Tx)
            If FAbruf.FehlerLast Then Exit Sub
            ' Only the first RxAnz characters of RxES2 belong to this line.
            Dim sZeile As String = Left(RxES2.Value, RxAnz)
            iStatus = K23Test(sZeile)
            If (iStatus And 272) = 272 Then
                If FilterDatum(sZeile) Then Print(DataFile, sZeile & vbCrLf)
                Tx = "*"
                iFehler = 0
            Else
                Tx = "?06"
                iFehler = iFehler + 1
                If iFehler = 3 Then
                    LogText = LogText & "?06 Blocksicherungsfehler"
                    FAbruf.FehlerLast = True
                    Exit Do
                End If
            End If
            ' A cancel leaves without setting FehlerLast; the callers see Break instead.
            If UserBreak(-1) Then Exit Sub
        Loop Until (iStatus And 1) Or Filter.Schritt = 3
    End Sub

    ''' <summary>
    ''' Stores the range as yyyyMMdd, so FilterDatum can compare dates as strings, and starts at
    ''' step 1 with Status True.
    ''' </summary>
    Public Sub FilterDatumSet()
        Filter.DatumBeg = FAbruf.ZeitBeg.ToString("yyyyMMdd")
        Filter.DatumEnd = FAbruf.ZeitEnd.ToString("yyyyMMdd")
        Filter.Schritt = 1
        Filter.Status = True
    End Sub

    ''' <summary>
    ''' Decides for each FTL line whether FTLBefehl writes it. Only lines starting with K15 or K16
    ''' change the state. Their date is in characters 7 to 12 as day, month and year; a year
    ''' starting with 9 gets 19 in front, any other 20, which gives yyyyMMdd. Step 1 drops records
    ''' after DatumEnd until one on or before it starts step 2. Step 2 keeps records until one lies
    ''' before DatumBeg. That record, or a date field of "000000", sets step 3 and ends the command.
    ''' </summary>
    Private Function FilterDatum(ByRef Zeile As String) As Boolean
        Dim sDatum As String
        If Filter.Schritt = 0 Then Return True
        If Left(Zeile, 3) = "K15" Or Left(Zeile, 3) = "K16" Then
            If Mid(Zeile, 7, 6) = "000000" Then
                Filter.Schritt = 3
                Filter.Status = False
            Else
                sDatum = If(Mid(Zeile, 11, 1) = "9", "19", "20") & Mid(Zeile, 11, 2) & Mid(Zeile, 9, 2) & Mid(Zeile, 7, 2)
                Select Case Filter.Schritt
                    Case 1
                        If sDatum <= Filter.DatumEnd Then
                            Filter.Schritt = 2
                            Filter.Status = True
                        Else
                            Filter.Status = False
                        End If
                    Case 2
                        If sDatum < Filter.DatumBeg Then
                            Filter.Schritt = 3
                            Filter.Status = False
                        End If
                    Case 3
                End Select
            End If
        End If
        Return Filter.Status
    End Function

    ''' <summary>
    ''' Sends the closing FTL command up to twice. Unlike FTLZeile, it sends first and arms
    ''' receiving only after the send buffer is empty. Only a "?" reply with a code below 8 leads to
    ''' a second try; any other answer, an error or no answer ends at once. Nothing is logged or
    ''' flagged, and it waits 0.8 s before returning.
    ''' </summary>
    Private Sub FTLEnde(ByVal frm As FrmAbruf, ByRef Tx As String)
        Dim iVersuch As Short
        Dim iFehlerNr As Short
        For iVersuch = 1 To 2
            frm.SetTxText(Tx)
            System.Windows.Forms.Application.DoEvents()
            SeriellSendCr(frm, Tx)
            TxEndeWarten(frm)
            SeriellRxFTL(frm)
            RxWarten(frm)
            If Not FAbruf.Modem Then Delay(0.1)
            If RxError = 0 And RxAnz > 0 Then
                If Left(RxES2.Value, 1) = "?" Then
                    If RxAnz > 2 Then
                        iFehlerNr = CShort(Val(Mid(RxES2.Value, 2, 2)))
                        If iFehlerNr >= 8 Then Exit For
                    Else
                        Exit For
                    End If
                Else
                    Exit For
                End If
            Else
                Exit For
            End If
        Next iVersuch
        Delay(0.8)
    End Sub

    ''' <summary>
    ''' Sends the IEC wake-up and request for the current channel and reads the one-line answer into
    ''' RxES1. Over a modem, zeros are sent only with a positive pause and Sr 0, and MitNullen is
    ''' not consulted; in direct mode MitNullen decides. BaudOk is set when no error occurred.
    ''' </summary>
    Public Sub IECKanalWecken(ByVal frm As FrmAbruf, ByRef MitNullen As Boolean, Optional ByVal WeckpauseAusIni As Single = 0.5)
        Dim sAnfrage As String
        Dim iTimeout As Integer = Integer.Parse(IniFileUtils.ReadConfigString(IniFileUtils.GetIniFileName(""), "Abruf", "TimeoutRx", "1000", True))
        If FAbruf.Modem Then
            If WeckpauseAusIni > 0 Then
                If FAbruf.Sr = 0 Then
                    sAnfrage = New String(Chr(0), FGerCfg.EGer(FAbruf.Ger).WeckNullen)
                    frm.SetTxText("000....0")
                    frm.SetRxText("")
                    System.Windows.Forms.Application.DoEvents()
                    v24write(frm, sAnfrage, FGerCfg.EGer(FAbruf.Ger).WeckNullen)
                    TxEndeWarten(frm)
                    ' 0.5 is the parameter default and the value AbrufKanal passes for the ini
                    ' default 500; it selects the device's own WeckPause. Any other positive value
                    ' is used as given, in seconds.
                    If WeckpauseAusIni = 0.5 Then
                        Delay(FGerCfg.EGer(FAbruf.Ger).WeckPause)
                    Else
                        Delay(WeckpauseAusIni)
                    End If
                    v24flush(frm)
                    v24geterror(frm)
                End If
            End If
            sAnfrage = AnfrageString(FGerCfg.EKan(FAbruf.Ger, FAbruf.Kanal).Anfrage)
            frm.SetTxText(sAnfrage)
            If FAbruf.Kanal <> 0 Then System.Windows.Forms.Application.DoEvents()
            SeriellRx1Z(frm, iTimeout)
            SeriellSendCrLf(frm, sAnfrage)
            RxWarten(frm)
            frm.SetRxText(EntferneCrLf(RxES1))
            System.Windows.Forms.Application.DoEvents()
        Else
            If MitNullen Then
                sAnfrage = New String(Chr(0), FGerCfg.DBaudPar(FAbruf.Baud).WeckNullen)
                frm.SetTxText("000....0")
                frm.SetRxText("")
                System.Windows.Forms.Application.DoEvents()
                v24write(frm, sAnfrage, FGerCfg.DBaudPar(FAbruf.Baud).WeckNullen)
                TxEndeWarten(frm)
                If Not FAbruf.Modem And Einst.bDBlue Then
                    ' With a Bluetooth adapter, an extra WeckNullen × 9.6 / BaudTab value seconds
                    ' are waited; for example, 20 zeros and a BaudTab value of 300 give 0.64 s.
                    Delay(FGerCfg.DBaudPar(FAbruf.Baud).WeckNullen * 9.6 / FGerCfg.BaudTab(FAbruf.Baud))
                End If
                Delay(FGerCfg.DBaudPar(FAbruf.Baud).WeckPause)
                v24flush(frm)
                v24geterror(frm)
            End If
            sAnfrage = AnfrageString(FGerCfg.EKan(FAbruf.Ger, FAbruf.Kanal).Anfrage)
            frm.SetTxText(sAnfrage)
            If FAbruf.Kanal <> 0 Then System.Windows.Forms.Application.DoEvents()
            ' Direct reading always uses a one-second answer timeout; the modem path uses
            ' TimeoutRx.
            SeriellRx1Z(frm, 1000)
            SeriellSendCrLf(frm, sAnfrage)
            RxWarten(frm)
            frm.SetRxText(EntferneCrLf(RxES1))
            System.Windows.Forms.Application.DoEvents()
        End If
        If RxError = 0 Then FAbruf.BaudOk = True
    End Sub

    ''' <summary>
    ''' Reads the data block after a wake-up into DataFile. At Baud index 0, an answer starting with
    ''' "/" may switch the rate: its fifth character minus 66 gives index 1 to 3, so "C" (67) gives
    ''' 1 and "E" gives 3, while other characters keep the rate. A switched rate and the Bluetooth
    ''' adapter setting are restored to FAbruf.Baud afterwards, also after a failure.
    ''' </summary>
    Private Sub IECKanalDaten(ByVal frm As FrmAbruf)
        Dim iBaudNeu As Short = 0
        Dim iTimeout As Integer = Integer.Parse(IniFileUtils.ReadConfigString(IniFileUtils.GetIniFileName(""), "Abruf", "TimeoutRx", "1000", True))
        Dim iBaud As Short
        If FAbruf.Baud = 0 And Left(RxES1, 1) = "/" Then
            iBaud = Asc(Mid(RxES1, 5, 1)) - 66
            If iBaud >= 1 And iBaud <= 3 Then
                iBaudNeu = iBaud
                v24setparams(frm, IECProt, FGerCfg.BaudTab(iBaudNeu))
                If Not FAbruf.Modem And Einst.bDBlue Then
                    v24write(frm, FGerCfg.sDBlueTab(iBaudNeu), CShort(Len(FGerCfg.sDBlueTab(iBaudNeu))))
                End If
            End If
        End If
        If FAbruf.Modem Then
            SeriellRxData(frm, iTimeout)
        Else
            SeriellRxData(frm, 1000)
        End If
        RxWarten(frm)
        If RxError > 0 Then
            RxErrorLogText()
            FAbruf.FehlerLast = True
        End If
        If iBaudNeu > 0 Then
            If Not FAbruf.Modem And Einst.bDBlue Then
                v24write(frm, FGerCfg.sDBlueTab(FAbruf.Baud), CShort(Len(FGerCfg.sDBlueTab(FAbruf.Baud))))
            End If
            v24setparams(frm, IECProt, FGerCfg.BaudTab(FAbruf.Baud))
        End If
    End Sub

    ''' <summary>
    ''' Removes the echo of the last sent string before RxZeichen sees the characters. Each incoming
    ''' character that matches TxTS at TxNr is swallowed. On the first mismatch, the characters
    ''' matched so far are passed on after all, followed by the current one, and filtering ends.
    ''' Example: with TxTS "AT", receiving "A" then "X" hands "A" and "X" to RxZeichen.
    ''' </summary>
    Private Sub RxFilterZeichen(ByVal frm As FrmAbruf, ByRef Zasc As Short)
        Dim ZStr As String
        Dim i As Short
        If TxNr > 0 Then
            ZStr = Chr(Zasc)
            If ZStr = Mid(TxTS, TxNr, 1) Then
                If TxNr = TxAnz Then
                    TxNr = 0
                Else
                    TxNr = TxNr + 1
                End If
            Else
                If TxNr > 1 Then
                    For i = 1 To TxNr - 1
                        RxZeichen(frm, Asc(Mid(TxTS, i, 1)))
                    Next i
                End If
                RxZeichen(frm, Zasc)
                TxNr = 0
            End If
        Else
            RxZeichen(frm, Zasc)
        End If
    End Sub

    ''' <summary>
    ''' Chooses the next timed order among the periodic one from PeriodeNext, M and L, by earliest
    ''' AbrZeit; M and L times already past are cleared first. On equal times, P beats M and M beats
    ''' L. The winner is copied into FAbruf after Initialize, which clears channels and passwords.
    ''' The result is whether any time was found, and Auslöser tells which order won.
    ''' </summary>
    Public Function AbrufZeitNext() As Boolean
        Dim oAuftrag As New AbrAuftragTyp
        oAuftrag.Initialize()
        FAbruf.P = PeriodeNext()
        oAuftrag = FAbruf.P
        Dim cAusl As Char = " "c
        If FAbruf.M.AbrZeit > Date.MinValue And FAbruf.M.AbrZeit < Now Then FAbruf.M.AbrZeit = Date.MinValue
        If oAuftrag.AbrZeit = Date.MinValue Then
            If FAbruf.M.AbrZeit > Date.MinValue Then
                oAuftrag = FAbruf.M
                cAusl = "M"c
            End If
        Else
            cAusl = "P"c
            If FAbruf.M.AbrZeit > Date.MinValue And FAbruf.M.AbrZeit < oAuftrag.AbrZeit Then
                oAuftrag = FAbruf.M
                cAusl = "M"c
            End If
        End If
        If FAbruf.L.AbrZeit > Date.MinValue And FAbruf.L.AbrZeit < Now Then FAbruf.L.AbrZeit = Date.MinValue
        If oAuftrag.AbrZeit = Date.MinValue Then
            If FAbruf.L.AbrZeit > Date.MinValue Then
                oAuftrag = FAbruf.L
                cAusl = "L"c
            End If
        Else
            If FAbruf.L.AbrZeit > Date.MinValue And FAbruf.L.AbrZeit < oAuftrag.AbrZeit Then
                oAuftrag = FAbruf.L
                cAusl = "L"c
            End If
        End If
        With FAbruf
            .Initialize()
            .AbrZeit = oAuftrag.AbrZeit
            .ZeitBeg = oAuftrag.ZeitBeg
            .ZeitEnd = oAuftrag.ZeitEnd
            .OptMark = oAuftrag.OptMark
            .Intervall = oAuftrag.Intervall
            .OptZeit = True
            .Auslöser = cAusl
            AbrufZeitNext = .AbrZeit > Date.MinValue
        End With
    End Function

    ''' <summary>
    ''' Runs one job over all marked stations. It opens the log and marks stations with
    ''' KunTabSetQuit, then calls AbrufStationen up to Einst.MTry times, waiting MWaitW seconds
    ''' between passes; each later pass reaches only the stations still open. Afterwards it logs the
    ''' summary, closes log and port, and resets the triggering order so it does not run again.
    ''' </summary>
    Public Sub AbrufModemDo(ByVal frm As FrmAbruf)
        If Not DateiTAOpen(C_MoteAbr_TXT, LogFile) Then Exit Sub
        PrintLine(LogFile, New String("*"c, 65))
        If FAbruf.Ether = 0 Then
            If Not SeriellOpen(frm) Then
                PrintLine(LogFile, "Schnittstelle kann nicht geöffnet werden")
                FileClose(LogFile)
                Exit Sub
            End If
        End If
        LrStatus(True)
        FAbruf.FehlerLast = False
        ' Runs once before the first pass, not once per pass, so stations finished in one pass are
        ' not called again in the next.
        KunTabSetQuit(FAbruf.OptMark)
        Print(LogFile, AuslöserString())
        PrintLine(LogFile, "Abrufauftrag gestartet, Uhrzeit: " & Now)
        FAbruf.Repeat = 0
        Do
            FAbruf.Fehler = False
            FAbruf.Repeat = FAbruf.Repeat + 1
            If FAbruf.Repeat > 1 Then
                PrintLine(LogFile, "Abrufauftrag" & Str(FAbruf.Repeat) & ". Versuch, Uhrzeit: " & TimeOfDay)
            Else
                PrintLine(LogFile, "Abrufauftrag" & Str(FAbruf.Repeat) & ". Versuch:")
            End If
            AbrufStationen(frm)
            If UserBreak(LogFile) Then Exit Do
            If FAbruf.Fehler And FAbruf.Repeat < Einst.MTry Then
                ' For example, MWaitW 120 schedules the next pass two minutes from now, and
                ' AbrufWarten waits for it.
                FAbruf.AbrZeit = DateAdd(DateInterval.Second, Einst.MWaitW, Now)
                AbrufWarten(frm)
                If UserBreak(LogFile) Then Exit Do
            End If
        Loop While FAbruf.Fehler And FAbruf.Repeat < Einst.MTry
        If FAbruf.Break Then
            FAbruf.Fehler = True
            PrintLine(LogFile, "*****  Abbruch durch Anwender  *****")
        Else
            PrintLine(LogFile, "Abrufauftrag abgearbeitet, Uhrzeit: " & TimeOfDay)
            If FAbruf.Fehler Then
                PrintLine(LogFile, "Bei folgenden Messtellen traten Fehler auf:")
                ErgebnisStationen()
            Else
                PrintLine(LogFile, "Alle Messtellen wurden fehlerfrei abgerufen !")
            End If
        End If
        PrintLine(LogFile, New String("*"c, 65))
        FileClose(LogFile)
        SeriellClose(frm)
        ' Only the order that triggered this job is reset; AbrAuftragIni keeps its date range.
        Select Case FAbruf.Auslöser
            Case "M"
                AbrAuftragIni(FAbruf.M)
            Case "P"
                AbrAuftragIni(FAbruf.P)
            Case "L"
                AbrAuftragIni(FAbruf.L)
        End Select
        FAbruf.AbrZeit = Date.MinValue
        FAbruf.OptZeit = True
    End Sub

    ''' <summary>
    ''' Single call of the station in Kunde, with retries as in AbrufModemDo; KundIdx -1 makes
    ''' TelNummer use Kunde. Once the log is open, the Finally block writes the footer, closes log
    ''' and port, and closes the form, including after the early exits and exceptions. An init
    ''' failure ends at once, without a retry.
    ''' </summary>
    Public Sub AbrufEinzel(ByVal frm As FrmAbruf)
        If Not DateiTAOpen(C_MoteAbr_TXT, LogFile) Then Exit Sub
        Try
            PrintLine(LogFile, New String("*"c, 65))
            FAbruf.Repeat = 0
            ' Ether is checked here to decide about the COM port, and again inside the loop for
            ' each attempt.
            FAbruf.Ether = EtherTestTelNr()
            If FAbruf.Ether = 0 Then
                If Not SeriellOpen(frm) Then
                    PrintLine(LogFile, "Schnittstelle kann nicht geöffnet werden")
                    MsgBox(String.Format("Fehler beim Öffnen der Modem-Schnittstelle 'COM {0}'", FAbruf.Port), MsgBoxStyle.OkOnly, "Öffnen der Modem-Schnittstelle")
                    Exit Sub
                End If
            End If
            PrintLine(LogFile, "Einzelabruf gestartet, Uhrzeit: " & Now)
            Do
                FAbruf.Fehler = False
                FAbruf.Repeat = FAbruf.Repeat + 1
                FAbruf.SrDuo = False
                FAbruf.SrSkip = False
                FAbruf.SrStat = False
                FAbruf.FehlerLast = False
                FAbruf.KundIdx = -1
                FAbruf.MIni = Kunde.MIni
                FAbruf.Sr = Kunde.Sr
                FAbruf.Pass = Kunde.Pass
                FAbruf.Ether = EtherTestTelNr()
                LogText = Kunde.Kenn & " "
                If FAbruf.Sr <> 0 Then LogText = LogText & Right(SrAnschlTab(FAbruf.Sr), 2) & " "
                frm.AName.Text = LogText
                FAbruf.Ger = FGerCfg.GerNameToIndex(Kunde.Ger)
                For iKan As Short = 0 To 5
                    FAbruf.Kan(KanNrToAbr(FAbruf.Ger, iKan)) = Kunde.Kan(iKan)
                    If iKan = 4 Or iKan = 5 Then
                        If FGerCfg.EGer(FAbruf.Ger).TypNr = 1 Then
                            FAbruf.Kan(KanNrToAbr(FAbruf.Ger, iKan) + 1) = Kunde.Kan(iKan)
                        Else
                            FAbruf.Kan(iKan + 2) = False
                        End If
                    End If
                Next iKan
                FAbruf.Prot = 0
                ' An init failure ends the single call without a retry; its log line shows why.
                If Not ModemIni(frm, True) Then
                    FAbruf.Fehler = True
                    PrintLine(LogFile, LogText)
                    Exit Sub
                End If
                If Not ModemDial(frm) Then
                    FAbruf.FehlerLast = True
                    ModemStopp(frm)
                    If Not SeriellReOpen(frm) Then
                        PrintLine(LogFile, LogText)
                        FAbruf.Break = True
                        Exit Sub
                    End If
                End If
                If Not FAbruf.FehlerLast Then
                    AbrufKanäle(frm)
                    ModemStopp(frm)
                End If
                If FAbruf.FehlerLast Then FAbruf.Fehler = True
                PrintLine(LogFile, LogText)
                If UserBreak(LogFile) Then Exit Sub
                If FAbruf.Fehler And FAbruf.Repeat < Einst.MTry Then
                    FAbruf.AbrZeit = DateAdd(DateInterval.Second, Einst.MWaitW, Now)
                    frm.AStatus.Text = "Wiederholung wegen Abruffehler"
                    AbrufWarten(frm)
                    frm.AStatus.Text = ""
                    If UserBreak(LogFile) Then Exit Sub
                End If
            Loop While FAbruf.Fehler And FAbruf.Repeat < Einst.MTry
            If UserBreak(LogFile) Then Exit Sub
            PrintLine(LogFile, "Einzelabruf abgearbeitet, Uhrzeit: " & TimeOfDay)
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            FAbruf.Fehler = True
        Finally
            PrintLine(LogFile, New String("*"c, 65))
            FileClose(LogFile)
            SeriellClose(frm)
            frm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reports a pending cancel and marks the run as failed. A positive file number also gets the
    ''' cancel line; -1 logs nothing.
    ''' </summary>
    Private Function UserBreak(ByVal iLogId As Integer) As Boolean
        If FAbruf.Break Then
            FAbruf.Fehler = True
            If iLogId > 0 Then PrintLine(iLogId, "*****  Abbruch durch Anwender  *****")
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Single call like AbrufEinzel but without Try/Finally. A failed ModemIni is treated like a
    ''' failed dial: the line is hung up, the port reopened and the call retried. bReOpenFehler
    ''' suppresses the closing text after a reopen failure.
    ''' </summary>
    Public Sub AbrufEinzelAlt(ByVal frm As FrmAbruf)
        Dim iKan As Short
        Dim bReOpenFehler As Boolean = False
        Delay(0.25)
        If Not DateiTAOpen(C_MoteAbr_TXT, LogFile) Then Exit Sub
        PrintLine(LogFile, New String("*"c, 65))
        FAbruf.Repeat = 0
        FAbruf.Ether = EtherTestTelNr()
        If FAbruf.Ether = 0 Then
            If Not SeriellOpen(frm) Then
                PrintLine(LogFile, "Schnittstelle kann nicht geöffnet werden")
                FileClose(LogFile)
                MsgBox(String.Format("Fehler beim Öffnen der Modem-Schnittstelle 'COM {0}'", FAbruf.Port), MsgBoxStyle.OkOnly, "Öffnen der Modem-Schnittstelle")
                Exit Sub
            End If
        End If
        PrintLine(LogFile, "Einzelabruf gestartet, Uhrzeit: " & Now)
        Do
            FAbruf.Fehler = False
            FAbruf.Repeat = FAbruf.Repeat + 1
            FAbruf.SrDuo = False
            FAbruf.SrSkip = False
            FAbruf.SrStat = False
            FAbruf.FehlerLast = False
            FAbruf.KundIdx = -1
            FAbruf.MIni = Kunde.MIni
            FAbruf.Sr = Kunde.Sr
            FAbruf.Pass = Kunde.Pass
            FAbruf.Ether = EtherTestTelNr()
            LogText = Kunde.Kenn & " "
            If FAbruf.Sr <> 0 Then LogText = LogText & Right(SrAnschlTab(FAbruf.Sr), 2) & " "
            frm.AName.Text = LogText
            FAbruf.Ger = FGerCfg.GerNameToIndex(Kunde.Ger)
            For iKan = 0 To 5
                FAbruf.Kan(KanNrToAbr(FAbruf.Ger, iKan)) = Kunde.Kan(iKan)
                If iKan = 4 Or iKan = 5 Then
                    If FGerCfg.EGer(FAbruf.Ger).TypNr = 1 Then
                        FAbruf.Kan(KanNrToAbr(FAbruf.Ger, iKan) + 1) = Kunde.Kan(iKan)
                    Else
                        FAbruf.Kan(iKan + 2) = False
                    End If
                End If
            Next iKan
            FAbruf.Prot = 0
            ' Because of OrElse, ModemDial runs only after a successful init.
            If Not ModemIni(frm, True) OrElse Not ModemDial(frm) Then
                FAbruf.FehlerLast = True
                ModemStopp(frm)
                If Not SeriellReOpen(frm) Then
                    PrintLine(LogFile, LogText)
                    FAbruf.Break = True
                    bReOpenFehler = True
                    Exit Do
                End If
            End If
            If Not FAbruf.FehlerLast Then
                AbrufKanäle(frm)
                ModemStopp(frm)
            End If
            If FAbruf.FehlerLast Then FAbruf.Fehler = True
            PrintLine(LogFile, LogText)
            If UserBreak(LogFile) Then Exit Do
            If FAbruf.Fehler And FAbruf.Repeat < Einst.MTry Then
                FAbruf.AbrZeit = DateAdd(DateInterval.Second, Einst.MWaitW, Now)
                frm.AStatus.Text = "Wiederholung wegen Abruffehler"
                AbrufWarten(frm)
                frm.AStatus.Text = ""
                If UserBreak(LogFile) Then Exit Do
            End If
        Loop While FAbruf.Fehler And FAbruf.Repeat < Einst.MTry
        If Not bReOpenFehler Then
            If FAbruf.Break Then
                FAbruf.Fehler = True
                PrintLine(LogFile, "*****  Abbruch durch Anwender  *****")
            Else
                PrintLine(LogFile, "Einzelabruf abgearbeitet, Uhrzeit: " & TimeOfDay)
            End If
        End If
        PrintLine(LogFile, New String("*"c, 65))
        FileClose(LogFile)
        SeriellClose(frm)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Text for the start line of the log; it is empty for any other Auslöser, such as the " " that
    ''' AbrufZeitNext leaves when no order has a time.
    ''' </summary>
    Private Function AuslöserString() As String
        Select Case FAbruf.Auslöser
            Case "M"
                Return "Einmaliger "
            Case "P"
                Return "Periodischer "
            Case "L"
                Return "LR-gesteuerter "
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Clears only the schedule of an order (no time, OptZeit True); the range and interval stay
    ''' for the next use.
    ''' </summary>
    Public Sub AbrAuftragIni(ByRef AbrAuftrag As AbrAuftragTyp)
        AbrAuftrag.AbrZeit = Date.MinValue
        AbrAuftrag.OptZeit = True
    End Sub

    ''' <summary>
    ''' Picks an order to run at once, M before L, each taken when its OptZeit is False. FAbruf is
    ''' reinitialised first, so channel selections and passwords are cleared whichever order is
    ''' picked.
    ''' </summary>
    Private Function AbrufSofortNext() As Boolean
        With FAbruf
            .Initialize()
            If Not .M.OptZeit Then
                .ZeitBeg = .M.ZeitBeg
                .ZeitEnd = .M.ZeitEnd
                .OptMark = .M.OptMark
                .AbrZeit = .M.AbrZeit
                .Intervall = .M.Intervall
                .OptZeit = False
                .Auslöser = "M"
                Return True
            ElseIf Not .L.OptZeit Then
                .ZeitBeg = .L.ZeitBeg
                .ZeitEnd = .L.ZeitEnd
                .OptMark = .L.OptMark
                .AbrZeit = .L.AbrZeit
                .Intervall = .L.Intervall
                .OptZeit = False
                .Auslöser = "L"
                Return True
            Else
                .AbrZeit = Date.MinValue
                .OptZeit = True
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Waits for the scheduled time like AbrufWarten but also polls LrAbruf once per second. It
    ''' returns True only when AbrZeit is reached; a cancel or LrAbruf returning True gives False.
    ''' Without a scheduled time, it waits only for those two.
    ''' </summary>
    Public Function AbrufWartenLr(ByVal frm As FrmAbruf) As Boolean
        frm.BefProtokoll.Enabled = True
        If FAbruf.AbrZeit > Date.MinValue Then
            frm.AAZeit.Text = FAbruf.AbrZeit.ToString("dd/MM/yyyy  HH:mm:ss")
            frm.AWarten.Visible = True
        End If
        System.Windows.Forms.Application.DoEvents()
        Dim iSek As Integer = CInt(DateAndTime.Timer)
        Do
            Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()
            If UserBreak(-1) Then Exit Do
            Dim iNeu As Integer = CInt(DateAndTime.Timer)
            If iNeu <> iSek Then
                If LrAbruf() Then Exit Do
                iSek = iNeu
                If FAbruf.AbrZeit > Date.MinValue Then
                    If Now >= FAbruf.AbrZeit Then Return True
                    frm.AAktZeit.Text = Now.ToString("dd/MM/yyyy  HH:mm:ss")
                End If
            End If
        Loop
        frm.AWarten.Visible = False
        frm.BefProtokoll.Enabled = False
        Return False
    End Function

    ''' <summary>
    ''' Status read for a nonzero Sr, written to SR&lt;yyMMdd&gt;.TEL under VMeldung. It makes up to
    ''' five wake-ups through IECSrWecken, with the request text shown for half a second between
    ''' tries, then reads the data block through IECKanalDaten.
    ''' </summary>
    Private Sub AbrufSrStatus(ByVal frm As FrmAbruf)
        Dim sDatei As String
        Dim sName As String = "SR" & Today.ToString("yyMMdd") & ".TEL"
        sDatei = Einst.VMeldung & "\" & sName
        Dim iVersuch As Short
        If Not DateiTAOpen(sDatei, DataFile) Then
            LogText = LogText & sDatei & " nicht anlegbar"
            FAbruf.FehlerLast = True
        Else
            If FAbruf.Prot = 0 Then
                frm.SetTxText("")
                Delay(1)
                For iVersuch = 1 To 5
                    IECSrWecken(frm)
                    If UserBreak(-1) Then
                        FAbruf.FehlerLast = True
                        Exit For
                    End If
                    If RxError = 0 Then Exit For
                    If iVersuch = 5 Then
                        RxErrorLogText()
                        FAbruf.FehlerLast = True
                    End If
                    frm.SetTxText("/?P" & FAbruf.Pass & "!")
                    Delay(0.5)
                    frm.SetTxText("")
                    Delay(0.5)
                Next iVersuch
            End If
            If Not FAbruf.FehlerLast Then IECKanalDaten(frm)
            FileClose(DataFile)
        End If
    End Sub

    ''' <summary>
    ''' Sends "/?P", the password and "!", then waits for the one-line answer. If it came without
    ''' error, it replies with ACK followed by "0 0". The extended send text only updates the
    ''' display.
    ''' </summary>
    Private Sub IECSrWecken(ByVal frm As FrmAbruf)
        Dim sAnfrage As String = "/?P" & FAbruf.Pass & "!"
        frm.SetTxText(sAnfrage)
        System.Windows.Forms.Application.DoEvents()
        SeriellRx1Z(frm, 1000)
        SeriellSendCrLf(frm, sAnfrage)
        RxWarten(frm)
        frm.SetRxText(EntferneCrLf(RxES1))
        System.Windows.Forms.Application.DoEvents()
        If RxError > 0 Then Exit Sub
        sAnfrage = Chr(K_ACK) & "0 0"
        frm.SetTxText(frm.GetTxText() & "<ACK>0 0")
        System.Windows.Forms.Application.DoEvents()
        SeriellSendCrLf(frm, sAnfrage)
        TxEndeWarten(frm)
    End Sub

    ''' <summary>
    ''' Sends the fixed command that the form shows as "&lt;SOH&gt;B0&lt;ETX&gt;q", then waits 0.8 s
    ''' after the send buffer is empty.
    ''' </summary>
    Private Sub IECSrBreak(ByVal frm As FrmAbruf)
        Dim sBefehl As String = Chr(K_SOH) & "B0" & Chr(K_ETX) & "q"
        frm.SetTxText("<SOH>B0<ETX>q")
        System.Windows.Forms.Application.DoEvents()
        SeriellSend(frm, sBefehl)
        TxEndeWarten(frm)
        Delay(0.8)
    End Sub

    ''' <summary>
    ''' Returns the next file name for naming 0, and an empty string otherwise. With rolling enabled
    ''' and TELEGRAM.999 present, slots 999 down to 000 are scanned and the last choice wins: a slot
    ''' whose FileExistZp result equals Date.FromOADate(0) is taken, as is any slot older than the
    ''' oldest seen so far. Without rolling, the number after the highest existing file is returned;
    ''' for example, a highest TELEGRAM.041 gives TELEGRAM.042, and no file gives TELEGRAM.000.
    ''' </summary>
    Public Function GetNextMOPName(ByRef mPath As String) As String
        Dim iNr As Short
        Dim iAlt As Short
        If Einst.Namensgebung <> 0 Then Return ""
        If Einst.bAllgRoll And FileExist(mPath & "TELEGRAM.999") Then
            iNr = 1000
            Dim dDatei As Date
            Dim dAlt As Date = Now
            Do
                iNr = iNr - 1
                dDatei = FileExistZp(mPath & "TELEGRAM." & iNr.ToString("000"))
                If dDatei = Date.FromOADate(0) Then
                    iAlt = iNr
                ElseIf dDatei < dAlt Then
                    iAlt = iNr
                    dAlt = dDatei
                End If
            Loop While iNr <> 0
            Return "TELEGRAM." & iAlt.ToString("000")
        Else
            iNr = 1000
            Do
                iNr = iNr - 1
                If FileExist(mPath & "TELEGRAM." & iNr.ToString("000")) Then
                    If iNr <> 999 Then Return "TELEGRAM." & (iNr + 1).ToString("000")
                    Exit Do
                End If
            Loop While iNr <> 0
            ' At this point iNr is 0 when no file exists and 999 when TELEGRAM.999 exists.
            If iNr = 0 Then
                Return "TELEGRAM.000"
            Else
                iAlt = MsgBox("Sie haben im Menü 'Programm'|'Einstellung' als " & vbCrLf &
                              "Datenverarbeitungsformat 'Allgemein' gewählt!" & vbCrLf &
                              "Dieses Datenverarbeitungsformat speichert Telegramme von " & vbCrLf &
                              "'TELEGRAM.000' bis 'TELEGRAM.999'." & vbCrLf &
                              "Da das Telegramm TELEGRAM.999 bereits vorhanden ist" & vbCrLf &
                              "wird angenommen, das Archiv ist voll!" & vbCrLf &
                              "Ab sofort werden alle Telegramme im Daten-" & vbCrLf &
                              "verarbeitungsformat 'MOP32' abgespeichert!", MsgBoxStyle.Information)
                ' Switches to naming 1 at once, so the Select Case in AbrufKanal uses
                ' IndexToChemnitz for this very telegram.
                Einst.Namensgebung = 1
                Return ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Time sync on channel 0: one wake-up and data read into ZEITSYNC.TEL under VMeldung, after
    ''' which GetIecItem extracts the value for the channel's DatenNr. The trailing space of "Z " in
    ''' LogText is replaced by the value, ":" and the text from SyncLogText. FTL devices (Prot not
    ''' 0) are skipped without a log entry.
    ''' </summary>
    Private Sub AbrufZeitSync(ByVal frm As FrmAbruf)
        Dim sDatei, sName As String
        Dim iVersuch As Short
        Dim sWert As String = ""
        If FAbruf.Kanal <> 0 Or FGerCfg.EKan(FAbruf.Ger, 0).Anfrage = "" Then
            LogText = LogText & "ist nicht definiert"
        Else
            sName = "ZEITSYNC.TEL"
            sDatei = Einst.VMeldung & "\" & sName
            If FAbruf.Prot <> 0 Then Exit Sub
            If Not DateiTWOpenOM(sDatei, DataFile) Then
                LogText = LogText & sDatei & " nicht anlegbar"
                FAbruf.FehlerLast = True
            Else
                ' The loop runs exactly once, so iVersuch = 1 always selects sending zeros.
                For iVersuch = 1 To 1
                    IECKanalWecken(frm, iVersuch = 1 Or FGerCfg.EGer(FAbruf.Ger).TypNr = 0)
                    If UserBreak(-1) Then
                        FAbruf.FehlerLast = True
                        Exit For
                    End If
                    If RxError = 0 Then Exit For
                    If iVersuch = 1 Then
                        RxErrorLogText()
                        FAbruf.FehlerLast = True
                    End If
                    If (RxError And 128) = 0 Then Delay(1)
                Next iVersuch
                If Not FAbruf.FehlerLast Then IECKanalDaten(frm)
                FileClose(DataFile)
                If FAbruf.FehlerLast Then Exit Sub
                If GetIecItem(sDatei, FGerCfg.EKan(FAbruf.Ger, 0).DatenNr, sWert) Then
                    LogText = Left(LogText, Len(LogText) - 1) & sWert & ":" & SyncLogText(sWert) & " "
                End If
            End If
        End If
    End Sub

End Module
