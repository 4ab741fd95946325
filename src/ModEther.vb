' Runs a TCP link for the FrmAbruf form, taking host and port from the current customer's
' phone-number field written as host:port. EtherIni must be called first: it fills the parity
' lookup table, sets the parity flag and creates the form's TCP client if there is none. EtherDial
' connects. EtherOutput sends text, mapped through the table when the flag is set. EtherRxWarten
' polls incoming data, checks each character against the table, strips bit 7 and passes it to
' RxZeichen until RxMode drops to zero or below. EtherStopp shuts the client down.
Option Strict Off
Option Explicit On

Module ModEther

    ''' <summary>
    ''' Indexed directly by character code. It is filled only by IniEtherParity, so TestParity and
    ''' AddParity fail on a Nothing array until that has run.
    ''' </summary>
    Private aParity() As Integer                       '256 Einträge für Ethernet-Parity
    ''' <summary>
    ''' Set by SetEtherParity and forced to True by EtherIni and EtherDial. Read by EtherRxWarten
    ''' and EtherOutput.
    ''' </summary>
    Private bParity As Boolean                         'Etherparity anziehen/weg lassen

    Public Sub IniEtherParity()
        ' A new array replaces the old one on each call.
        aParity = New Integer() {0, 129, 130, 3, 132, 5, 6, 135, 136, 9, 10, 139, 12, 141, 142, 15, 144, 17, 18, 147, 20,
                                 149, 150, 23, 24, 153, 154, 27, 156, 29, 30, 159, 160, 33, 34, 163, 36, 165, 166, 39,
                                 40, 169, 170, 43, 172, 45, 46, 175, 48, 177, 178, 51, 180, 53, 54, 183, _
                                 184, 57, 58, 187, 60, 189, 190, 63, 192, 65, 66, 195, 68, 197, 198, 71, 72, 201, 202,
                                 75, 204, 77, 78, 207, 80, 209, 210, 83, 212, 85, 86, 215, _
                                 216, 89, 90, 219, 92, 221, 222, _
                                 95, 96, 225, 226, 99, 228, 101, 102, 231, 232, 105, 106, 235, 108, 237, 238, 111, 240,
                                 113, 114, 243, 116, 245, 246, _
                                 119, 120, 249, 250, 123, 252, 125,
                                 126, 255, 0, 129, 130, 3, 132, 5, 6, 135, 136, 9, 10, 139, 12, 141, 142, 15, 144, 17,
                                 18, 147, 20, 149, 150, 23, 24, 153, 154, 27, 156, 29, 30, 159, 160, 33, 34,
                                 163, 36, 165, 166, 39, 40, 169, 170, 43, 172, 45, 46, 175, 48, 177, 178, 51, 180, 53,
                                 54, 183, _
                                 184, 57, 58, 187, 60, 189, 190, 63, 192, 65, 66, 195, 68, 197, 198, 71, 72, 201, 202,
                                 75, 204, 77, 78, 207, 80, 209, 210, 83, 212, 85, 86, 215, _
                                 216, 89, 90, 219, 92, 221, 222, _
                                 95, 96, 225, 226, 99, 228, 101, 102, 231, 232, 105, 106, 235, 108, 237, 238, 111, 240,
                                 113, 114, 243, 116, 245, 246, _
                                 119, 120, 249, 250, 123, 252, 125,
                                 126, 255}
    End Sub
    '
    '-> Ethernet Parity weg lassen/anziehen  (-> Abruf, Avis, Eingabe)
    Public Sub SetEtherParity(ByRef ibParity As Boolean)
        ' Declared ByRef, but the argument is only read.
        bParity = ibParity
    End Sub
    '
    '-> Test Ethernet Parity  (0 = ok, 0 <> Fehler)
    Public Function TestParity(vWert As Short) As Short
        ' Gives 0 when a code equals its own table entry and 1 otherwise. For example, the entry
        ' at 3 is 3, giving 0, while the entry at 1 is 129, giving 1. IIf returns Object, so
        ' CShort converts the result.
        TestParity = CShort(IIf(vWert = aParity(vWert), 0, 1))
    End Function
    '
    '-> Parity anziehen
    Public Function AddParity(ByVal sText As String) As String
        Dim i As Integer
        Dim h As Short
        Dim tl As Integer = Len(sText)
        For i = 1 To tl
            ' A character is rewritten only when its table entry differs: Chr(1) becomes Chr(129),
            ' while Chr(3) stays as it is.
            h = Asc(Mid(sText, i, 1))                            'Zeichen anziehen
            If h <> aParity(h) Then
                ' The Mid statement overwrites in place. sText is ByVal, so the caller's string is
                ' unchanged.
                Mid(sText, i, 1) = Chr(aParity(h))
            End If
        Next i
        AddParity = sText
    End Function
    '
    '-> Parity wegnehmen
    Public Function DelParity(ByVal sText As String) As String
        Dim i As Integer
        Dim h As Short
        Dim tl As Integer = Len(sText)
        For i = 1 To tl
            h = Asc(Mid(sText, i, 1))                            'Zeichen wegnehmen
            ' Clears bit 7 arithmetically without using the table, so it works before
            ' IniEtherParity. For example, 193 And 127 = 65.
            If (h And 128) <> 0 Then                             'Parity weg
                Mid(sText, i, 1) = Chr(h And 127)
            End If
        Next i
        DelParity = sText
    End Function
    '
    '-> Anzahl Zeichen im String
    Private Function CountZei(ByVal sText As String, ByVal sZei As String) As Short
        Dim h As Short = 0
        Dim n As Short = 0
        Dim e As Short = Len(sText)
        If e > 0 Then
            Do
                n = InStr(n + 1, sText, sZei)
                If n <> 0 Then
                    h = h + 1
                End If
            Loop Until n = 0 Or n = e
        End If
        CountZei = h
    End Function
    '
    '-> Testen der IP-Telefonnummer           Rückgabe 0 = nok    1 = IP  2 = Name
    Private Function TestTelNr(ByVal sTelNr As String) As Short
        Dim k As Short = InStr(sTelNr, ":")
        If k > 0 Then
            If CountZei(sTelNr, ".") = 3 Then
                TestTelNr = 1
            Else
                TestTelNr = 2
            End If
        Else
            TestTelNr = 0
        End If
    End Function
    '
    '-> Kontrollvariablen
    Private Function EtherTelNummer() As String
        ' Uses the KunTab entry at FAbruf.KundIdx when that index is zero or more, otherwise
        ' Kunde. Trailing spaces are trimmed so that the port text parses cleanly.
        If FAbruf.KundIdx >= 0 Then
            EtherTelNummer = RTrim(KunTab(FAbruf.KundIdx).TelNr)
        Else
            EtherTelNummer = RTrim(Kunde.TelNr)
        End If
    End Function
    '
    '-> Ethernet Server & Port  für DLL  (oder Ziel für Dial)
    Public Function EtherZiel() As String
        Dim ethr As String = EtherTelNummer()
        Dim l As Short = InStr(ethr, ":")
        ' Splits at the first colon and needs at least one character before it, so ":80" gives "".
        If l > 1 Then
            Return Left(ethr, l - 1)
        Else
            Return ""
        End If
    End Function
    '
    '-> Ethernet Server & Port  für DLL   (oder Port für Dial)
    Public Function EtherPort() As Integer
        Dim ethr As String = EtherTelNummer()
        Dim l As Short = InStr(ethr, ":")
        ' The port is the text after the first colon. No colon, or "host:" with nothing after it,
        ' gives 0. Non-numeric text such as "host:8x" makes CInt throw.
        If l > 0 And l < Len(ethr) Then
            ethr = Mid(ethr, l + 1)
            Return CInt(ethr)
        Else
            Return 0
        End If
    End Function
    '
    '-> Testen IP/Url:Port
    Public Function EtherTestTelNr() As Short
        Dim TelNr As String = EtherTelNummer()
        Return TestTelNr(TelNr)
    End Function
    '
    '-> Ethernet-Start
    Public Function EtherIni(ByVal frm As FrmAbruf) As Boolean
        Try
            DCDWatch = False
            IniEtherParity()
            SetEtherParity(True)
            '
            If frm.FTCPClient Is Nothing Then
                ' An existing client is reused, so calling EtherIni again does not replace it.
                frm.InitTCPClient(True)
            End If
            '
            Return Not (frm.FTCPClient Is Nothing)
        Catch fe As Exception
            ' Any exception is logged and reported, and the function returns False.
            WriteExceptionLog(fe)
            MsgBox("Ethernet-Socket nicht ansprechbar", vbInformation, "EtherIni")
            Return False
        End Try
    End Function
    '
    '-> Rx Routine
    Public Sub EtherRxWarten(ByVal frm As FrmAbruf)
        Dim RxChar As Short
        Dim RxData As String
        '
        If frm.FTCPClient Is Nothing Then Exit Sub
        ' Sleeps 10 ms and pumps window messages on each pass. The inner While loop drains
        ' everything available before RxMode and RxError are checked.
        Do
            Kernel32.Sleep(10)
            Application.DoEvents()
            RxData = frm.FTCPClient.GetData()
            While frm.FTCPClient.IsConnected() AndAlso Len(RxData) > 0
                '
                For Each c As Char In RxData
                    RxChar = 0
                    ' Control codes and codes of 128 or more go through Asc, the rest through
                    ' Convert.ToByte(Char). Both give the same code below 128.
                    If Asc(c) <= 32 Or Asc(c) >= 128 Then
                        RxChar = Convert.ToByte(Asc(c))
                    Else
                        RxChar = Convert.ToByte(c)
                    End If
                    '
                    If bParity And TestParity(RxChar) Then     'Prüfen auf Etherparity nOK
                        RxError = 1
                    End If
                    ' Bit 7 is removed whether or not parity is checked, so RxZeichen only
                    ' receives 0 to 127.
                    RxChar = RxChar And 127
                    RxZeichen(frm, RxChar)
                Next
                '
                RxData = frm.FTCPClient.GetData()
            End While
            ' A dropped connection sets RxError to 8192 and ends the loop.
            If Not frm.FTCPClient.IsConnected() Then
                RxError = 8192
                RxMode = 0                                     'Ende Rx erzwingen
            End If
            ' Any error present after this pass ends the loop, including one set inside RxZeichen.
            If RxError > 0 Then
                RxMode = 0                                     'Ende Rx erzwingen!
            End If
        Loop Until RxMode <= 0
        ' Runs on every exit after the loop, but not after the early Exit Sub when no client
        ' exists.
        frm.Timer1.Enabled = False                             'Zeit aus
    End Sub
    '
    '-> Verbindung aufbauen
    Public Function EtherDial(ByVal frm As FrmAbruf) As Boolean
        Dim ok As Boolean
        If frm.FTCPClient Is Nothing Then
            Return False
        End If
        ' Read from the INI file with a default of 1000. This is outside the Try block, so text
        ' that CShort cannot convert propagates to the caller.
        Dim DiaWait As Short = CShort(ReadConfigString(GetIniFileName(""), "Abruf", "TimeoutRx", "1000", True))
        '
        ok = False
        ' Parity is switched on for every dial, overriding any earlier SetEtherParity(False).
        bParity = True
        Dim ziel As String
        Try
            ' EtherZiel and EtherPort each re-read the customer number. A non-numeric port throws
            ' and is handled by the Catch below.
            If EtherZiel() = "" Or EtherPort() <= 0 Then
                frm.SetRxText("IP/URL : Port ?")
                ziel = "Ziel " & EtherTelNummer() & " ?"
                AddLogText(ziel)
            Else
                Dim eZiel As String = EtherZiel()
                Dim ePort As Integer = EtherPort()
                frm.SetTxText("IP-Connect " & EtherTelNummer())
                frm.SetRxText("")
                Application.DoEvents()
                ' Runs with the configured TimeoutRx before the connect attempt.
                SeriellRxDial(frm, DiaWait)
                ' Connect timeout from Settings/IPConnectTO, default 5000. Text that Integer.Parse
                ' rejects lands in the Catch.
                Dim connectVal As Integer = Integer.Parse(ReadConfigString(GetIniFileName(""), "Settings", "IPConnectTO", 5000.ToString(), True))
                Dim con As Boolean = frm.FTCPClient.Connect(eZiel, ePort, connectVal)
                '
                If FAbruf.Break Then
                    FAbruf.Fehler = True
                    Exit Function
                End If
                '
                If Not con OrElse RxError > 0 Then
                    frm.SetRxText("Not Connected")
                    ' 4096 is ORed in so that error bits set earlier are kept.
                    If Not con Then RxError = RxError Or 4096
                    RxErrorLogText()
                Else
                    frm.SetRxText("Connected " + frm.FTCPClient.RemoteHostName())
                    AddLogText("IP-Connect ")
                    ok = True
                End If
            End If
        Catch fe As Exception
            ' The exception leaves ok False. Unlike EtherIni, nothing is written to the exception
            ' log.
            MsgBox("Fehler beim Verbindungsaufbau aufgetreten", vbInformation, "EtherDial")
        End Try

        EtherDial = ok
    End Function
    '
    '-> Ethernet beenden
    Public Sub EtherStopp(ByVal frm As FrmAbruf)
        frm.SetTxText("IP-Close")
        Try
            ' Closing errors are shown in a message box and not rethrown.
            frm.InitTCPClient(False)
        Catch fe As Exception
            MsgBox("Fehler beim Trennen der Verbindung aufgetreten", vbInformation, "EtherStopp")
        End Try
    End Sub
    '
    '-> TxEther String senden
    Public Sub EtherOutput(ByVal frm As FrmAbruf, ByRef TxString As String)
        ' FTCPClient is used without a Nothing check, so EtherIni must have created it. Because
        ' AddParity takes its argument ByVal, the ByRef TxString is left unchanged.
        If bParity Then
            frm.FTCPClient.SendData(AddParity(TxString))
        Else
            frm.FTCPClient.SendData(TxString)
        End If
    End Sub
    '
    '-> Kontrollieren der Kundentabelle auf gültige IP-Nummern (ohne Modem)       0 = nok   1 = ok
    Public Function EtherKunTabNoModem(ByRef NurMarkierte As Boolean) As Short
        ' Returns 0 at the first checked entry that has no colon. With NurMarkierte True only
        ' marked entries are checked. An empty KunTab yields 1.
        For Each k As KundenTyp In KunTab
            If k.Mark Or Not NurMarkierte Then
                If TestTelNr(k.TelNr) = 0 Then
                    Return 0
                End If
            End If
        Next
        Return 1
    End Function
End Module
