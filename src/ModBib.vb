' Shared helper routines for string cleanup, file access, date-string reformatting and timing.
' Character constants such as K_SP, K_CR and K_LF drive the string routines. The open helpers hand
' a FreeFile number back through FileID, and the caller later passes that number to FileClose.
' Some public state is only filled by an explicit call: WinVer by LoadWinVer and the tFb* message
' texts by TexteInit. Each must run before its fields are read. TogglePktStr keeps the only
' private state, a flag that flips on every call.
Imports System.Runtime.InteropServices
Module ModBib

    ''' <summary>
    ''' Laid out for the ANSI GetVersionExA call: five 4-byte Integers followed by a 128-character
    ''' inline array.
    ''' </summary>
    Public Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128), VBFixedString(128)> Dim szCSDVersion() As Char
    End Structure

    ''' <summary>
    ''' Fills the passed structure in place. The caller must set dwOSVersionInfoSize first, as
    ''' LoadWinVer does.
    ''' </summary>
    Declare Function GetOsVersion Lib "kernel32" Alias "GetVersionExA" (ByRef lpVersionInformation As OSVERSIONINFO) As Integer

    ''' <summary>
    ''' Stays all zero until LoadWinVer has run.
    ''' </summary>
    Public WinVer As OSVERSIONINFO

    Public DataDir As String = IniFileUtils.GetConfigFilePath()
    ''' <summary>
    ''' Starts False, so the first TogglePktStr call returns ".".
    ''' </summary>
    Private mbTogglePkt As Boolean
    Public Const K_f As Short = 102

    Public Const K_SP As Short = 32 'SP Space

    Public Const K_CR As Short = 13 'CR Carriage Return
    Public Const K_LF As Short = 10 'LF Line Feed
    Public Const K_SOH As Short = 1 'SOH H01 Start of heading
    Public Const K_STX As Short = 2 'STX H02 Start of text
    Public Const K_ETX As Short = 3 'ETX H03 End of text
    Public Const K_ACK As Short = 6 '006 Quittungsbetrieb
    Public Const K_FF As Short = 12 'form feed

    ''' <summary>
    ''' The tFb* texts stay Nothing until TexteInit assigns them.
    ''' </summary>
    Public tFbAnlD As String
    Public tFbOeD As String
    Public tFbLD As String
    Public tFbSD As String
    Public tFbUeD As String
    Public tFbUmD As String
    Public tFbLoeD As String
    Public tFbOeSS As String
    Public tFbSchSS As String

    Public Sub LoadWinVer()
        On Error GoTo Fehler
        ' 148 = 5 × 4 bytes for the Integer fields + 128 bytes for the ANSI szCSDVersion buffer.
        ' This matches the size marshalled for GetVersionExA.
        WinVer.dwOSVersionInfoSize = 148
        WinVer.dwMajorVersion = 0
        WinVer.dwMinorVersion = 0
        GetOsVersion(WinVer)
        Exit Sub
Fehler:
        ' Any error is swallowed, so on failure WinVer keeps the zeroed version numbers set above.
        Resume Next
    End Sub
    Public Function FileExist(ByVal sDatei As String) As Boolean
        If String.IsNullOrEmpty(sDatei) Then
            Return False
        Else
            Return System.IO.File.Exists(sDatei)
        End If
    End Function
    ''' <summary>
    ''' Returns the file's timestamp. If FileDateTime raises, the handler stores Date.FromOADate(0)
    ''' and Resume Next continues at Return Dat, so callers can test for that sentinel.
    ''' </summary>
    Public Function FileExistZp(ByRef Datei As String) As Date
        On Error GoTo Fehler
        Dim Dat As Date
        Dat = FileDateTime(Datei)
        Return Dat
Fehler:
        Dat = Date.FromOADate(0)
        Resume Next
        Return Dat
    End Function
    ''' <summary>
    ''' Turns trailing NUL padding into spaces without changing the length. It stops at the first
    ''' non-NUL from the end, so inner NULs are kept. StringBToC below does the reverse.
    ''' </summary>
    Public Function StringCToB(ByVal S As String) As String
        Dim Ls, l As Short
        Ls = Len(S)
        For l = Ls To 1 Step -1
            If Mid(S, l, 1) = Chr(0) Then
                Mid(S, l, 1) = Chr(K_SP)
            Else
                Exit For
            End If
        Next l
        StringCToB = S
    End Function
    Public Function StringBToC(ByVal S As String) As String
        Dim Ls, l As Short
        Ls = Len(S)
        For l = Ls To 1 Step -1
            If Mid(S, l, 1) = Chr(K_SP) Then
                Mid(S, l, 1) = Chr(0)
            Else
                Exit For
            End If
        Next l
        StringBToC = S
    End Function
    Public Function HexStrToInt(ByRef sHex As String) As Short
        Try
            Dim sHexTrim As String = Trim(sHex)
            If Len(sHexTrim) > 0 Then
                Dim result As Integer
                ' The "&H" prefix makes CInt read the text as hexadecimal; empty, blank or
                ' unparsable input returns 0. The low 16 bits are taken as signed, so "8000" gives
                ' -32768.
                result = CInt("&H" & sHexTrim)
                ' Shifting left then arithmetically right sign-extends bit 15. Example: "FFFF"
                ' gives 65535, << 16 gives -65536, >> 16 gives -1.
                HexStrToInt = CShort((result << 16) >> 16)
                Exit Function
            End If
        Catch ex As Exception
            HexStrToInt = 0
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Alternates between " ." and "." on successive calls, sharing mbTogglePkt with no other
    ''' routine.
    ''' </summary>
    Public Function TogglePktStr() As String
        If mbTogglePkt = True Then
            TogglePktStr = " ."
        Else
            TogglePktStr = "."
        End If
        mbTogglePkt = Not mbTogglePkt
    End Function
    ''' <summary>
    ''' Keeps pumping the message loop while waiting, with a short sleep per pass, so the UI stays
    ''' responsive.
    ''' </summary>
    Public Sub Delay(ByRef Sekunden As Single)
        Dim a As Single
        Dim PauseUntil As Single
        Dim sw As Single
        Application.DoEvents()
        a = 0
        sw = DateAndTime.Timer
        PauseUntil = sw + Sekunden
        Do
            Call Kernel32.Sleep(20)
            Application.DoEvents()
            a = DateAndTime.Timer
            ' Timer restarts at 0 at midnight. Shifting both the start and the target back by
            ' 86400 seconds keeps the remaining wait correct across the wrap.
            If a < sw Then
                sw = sw - 86400.0!
                PauseUntil = PauseUntil - 86400.0!
            End If
        Loop Until a >= (PauseUntil)
    End Sub
    ''' <summary>
    ''' On success FileID holds a new file number opened for Output, which creates or truncates the
    ''' file. The caller must FileClose it.
    ''' </summary>
    Public Function DateiTWOpen(ByRef DateiName As String, ByRef FileID As Short,
                                Optional ByVal bShowMsg As Boolean = True) As Boolean
        Try
            FileID = FreeFile()
            FileOpen(FileID, DateiName, OpenMode.Output)
            DateiTWOpen = True
        Catch Ex As Exception
            If bShowMsg Then
                MessageBox.Show(DateiName & " " & "kann nicht gespeichert werden",
                    "Speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            DateiTWOpen = False
        End Try
    End Function
    Public Function DateiTWOpenOM(ByRef DateiName As String, ByRef FileID As Short) As Boolean
        Return DateiTWOpen(DateiName, FileID, False)
    End Function
    ''' <summary>
    ''' Removes leading spaces but never shortens the text below N characters, because only the
    ''' first Len − N positions are examined. Example: "    ab" with N=3 stops at i=4 and returns "
    ''' ab".
    ''' </summary>
    Public Function LTrimN(ByRef sText As String, ByRef N As Short) As String
        Dim i As Short
        Dim c As Short
        Dim Ae As Short
        Ae = Len(sText)
        If Ae > N Then
            For i = 1 To Ae - N
                c = Asc(Mid(sText, i, 1))
                If c <> K_SP Then
                    Exit For
                End If
            Next i
            ' If every examined position was a space, the loop leaves i at Len − N + 1, which
            ' keeps exactly N characters.
            LTrimN = Mid(sText, i)
        Else
            LTrimN = sText
        End If
    End Function
    ''' <summary>
    ''' The right-side mirror of LTrimN. Example: "ab    " with N=3 scans positions 6 down to 4,
    ''' ends with i=3 and returns "ab ".
    ''' </summary>
    Public Function RTrimN(ByRef sText As String, ByRef N As Short) As String
        Dim i As Short
        Dim c, Ae As Short
        Ae = Len(sText)
        If Ae > N Then
            For i = Ae To N + 1 Step -1
                c = Asc(Mid(sText, i, 1))
                If c <> K_SP Then
                    Exit For
                End If
            Next i
            RTrimN = Left(sText, i)
        Else
            RTrimN = sText
        End If
    End Function
    ''' <summary>
    ''' Both sides use the same minimum N. After the left trim the text may already be only N long,
    ''' and then RTrimN returns it unchanged.
    ''' </summary>
    Public Function TrimN(ByRef sText As String, ByRef N As Short) As String
        Dim h As String
        h = LTrimN(sText, N)
        TrimN = RTrimN(h, N)
    End Function
    Public Function EntferneCrLf(ByRef Text As String) As String
        Dim lng, Akt As Short
        Dim Txt As String = ""
        Dim n As Short

        lng = Len(Text)
        n = 1
        Do While n <= lng
            Akt = Asc(Mid(Text, n, 1))
            ' The empty CR and LF branches drop those characters; every other character is copied.
            Select Case Akt
                Case K_CR
                Case K_LF
                Case Else
                    Txt = Txt & Chr(Akt)
            End Select
            n = n + 1
        Loop
        EntferneCrLf = Txt
    End Function

    Public Function EntferneStZ(ByRef Text As String) As String
        Dim lng, Akt As Short
        Dim Txt As String = ""
        Dim n As Short

        lng = Len(Text)
        n = 1
        Do While n <= lng
            Akt = Asc(Mid(Text, n, 1))
            ' Drops every code below 32 (all control characters, including tab, CR and LF).
            If Akt >= K_SP Then Txt = Txt & Chr(Akt)
            n = n + 1
        Loop
        EntferneStZ = Txt
    End Function
    Public Function EntferneZei(ByRef Text As String, ByRef Zei As String) As String
        Dim lng As Short
        Dim n As Short
        Dim aZei As Short
        Dim Akt As Short
        Dim Txt As String = ""
        ' Only the first character of Zei is used, so Zei must not be empty for Asc to succeed.
        aZei = Asc(Zei)
        lng = Len(Text)
        n = 1
        Do While n <= lng
            Akt = Asc(Mid(Text, n, 1))
            If Akt <> aZei Then Txt = Txt & Chr(Akt)
            n = n + 1
        Loop
        EntferneZei = Txt
    End Function

    ''' <summary>
    ''' Keeps the length unchanged: CR becomes "," and LF becomes " ", so "a" &amp; CR &amp; LF
    ''' &amp; "b" becomes "a, b".
    ''' </summary>
    Public Function ErsetzeCrLfDurchKomma(ByVal sText As String) As String
        Dim i As Short
        Dim Lng As Short = Len(sText)
        Dim Akt As Short
        For i = 1 To Lng
            Akt = Asc(Mid(sText, i, 1))
            If Akt = K_CR Then
                Mid(sText, i, 1) = ","
            Else
                If Akt = K_LF Then Mid(sText, i, 1) = " "
            End If
        Next
        ErsetzeCrLfDurchKomma = sText
    End Function
    ''' <summary>
    ''' XORs all character codes into a check value written as at least two hex digits. Example:
    ''' "AB" gives &amp;H41 Xor &amp;H42 = 3, then "03". Empty text gives "00".
    ''' </summary>
    Public Function BildeStringBC(ByRef Text As String) As String
        Dim n As Short
        Dim xor_ As Short = 0
        Dim sBc As String
        For n = 1 To Len(Text)
            xor_ = xor_ Xor Asc(Mid(Text, n, 1))
        Next n
        sBc = Hex(xor_)
        If Len(sBc) = 1 Then sBc = "0" & sBc
        Return sBc
    End Function


    Public Function DirExist(ByRef Pfad As String) As Boolean
        On Error GoTo Fehler
        Dim ergebnis As Boolean = (Dir(Pfad, FileAttribute.Directory) <> "")
        ' A three-character path such as a drive root is reported as existing whatever Dir
        ' returned.
        If Len(Pfad) = 3 Then ergebnis = True
        Return ergebnis
Fehler:
        Select Case MsgBox("Laufwerk nicht bereit", MsgBoxStyle.Question +
          MsgBoxStyle.RetryCancel, "Verzeichniskontrolle")
            Case MsgBoxResult.Retry
                ' Retry re-runs the statement that raised the error; Cancel falls through and
                ' returns False.
                Resume
        End Select
        DirExist = False

    End Function
    ''' <summary>
    ''' Expands a two-digit year in an 8-character "xx.xx.yy" string. A year starting with "9" gets
    ''' "19" and any other gets "20", so "xx.xx.98" becomes "xx.xx.1998" and "xx.xx.05" becomes
    ''' "xx.xx.2005".
    ''' </summary>
    Public Function DatumJToJJ(ByRef Datum As String) As String
        If Len(Datum) = 8 Then
            If Mid(Datum, 7, 1) = "9" Then
                Return Left(Datum, 6) & "19" & Mid(Datum, 7, 2)
            Else
                Return Left(Datum, 6) & "20" & Mid(Datum, 7, 2)
            End If
        Else
            Return Datum
        End If
    End Function
    ''' <summary>
    ''' Silent copy that overwrites the target. It returns True only if the target exists
    ''' afterwards; empty names, a missing source or any exception give False.
    ''' </summary>
    Public Function DateiCopyOM(ByRef SName As String, ByRef DName As String) As Boolean
        If String.IsNullOrEmpty(SName) Then
            Return False
        ElseIf String.IsNullOrEmpty(DName) Then
            Return False
        ElseIf System.IO.File.Exists(SName) Then
            Try
                System.IO.File.Copy(SName, DName, True)
                Return System.IO.File.Exists(DName)
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Appends to an existing file or creates a new one, with no message. The file number comes
    ''' back in FileID.
    ''' </summary>
    Public Function DateiTAOpenOM(ByRef DateiName As String, ByRef FileID As Short) As Boolean
        Dim OK As Boolean
        OK = True
        FileID = FreeFile()
        On Error GoTo Fehler
        If FileExist(DateiName) Then
            FileOpen(FileID, DateiName, OpenMode.Append)
        Else
            FileOpen(FileID, DateiName, OpenMode.Output)
        End If
        Return OK
Fehler:
        OK = False
        ' Resume Next continues after the failed FileOpen, which reaches Return OK with OK already
        ' False.
        Resume Next
        Return OK
    End Function
    Public Function DateiTAOpen(ByRef DateiName As String, ByRef FileID As Short) As Boolean
        Dim OK As Boolean
        OK = True
        FileID = FreeFile()
        On Error GoTo Fehler
        If FileExist(DateiName) Then
            FileOpen(FileID, DateiName, OpenMode.Append)
        Else
            FileOpen(FileID, DateiName, OpenMode.Output)
        End If
        Return OK
Fehler:
        MessageBox.Show(DateiName & " " & "kann nicht gespeichert werden",
            "Speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        OK = False
        Resume Next
        Return OK
    End Function
    ''' <summary>
    ''' Walks backwards from the end, growing the suffix until it meets a "\". Example: "C:\a\b.txt"
    ''' gives "b.txt". A name without "\" is returned whole, and one ending in "\" gives "".
    ''' </summary>
    Public Function GetDateiName(ByRef sPfadDatei As String) As String
        Dim i As Short
        Dim DateiName As String = ""
        If Len(sPfadDatei) > 0 Then
            For i = 1 To Len(sPfadDatei)
                If Mid(sPfadDatei, Len(sPfadDatei) - i + 1, 1) <> "\" Then
                    DateiName = Right(sPfadDatei, i)
                Else
                    Exit For
                End If
            Next i
        Else
            DateiName = sPfadDatei
        End If
        GetDateiName = DateiName
    End Function

    ''' <summary>
    ''' Recognises only three-letter extensions. "x.txt" gives "txt", while "x.html" and "x.c" give
    ''' "???".
    ''' </summary>
    Public Function GetDateiExt(ByRef sPfadDatei As String) As String
        Dim LPD As Short
        Dim DateiName As String = "???"
        LPD = Len(sPfadDatei)
        If LPD >= 4 Then
            If Mid(sPfadDatei, LPD - 3, 1) = "." Then
                DateiName = Right(sPfadDatei, 3)
            End If
        End If
        Return DateiName
    End Function
    Public Function WaitAndGetUtc() As String

        ' Ungenauigkeit einer Sekunde
        Application.DoEvents()
        Dim lt As Kernel32.SYSTEMTIME
        Kernel32.GetLocalTime(lt)
        Dim ut As Kernel32.SYSTEMTIME
        Kernel32.GetSystemTime(ut)
        ' If the minute changed between the two reads, local time is read again so that both
        ' values belong to the same minute for the hour comparison.
        If lt.wMinute <> ut.wMinute Then Kernel32.GetLocalTime(lt)

        Dim lzo As Short 'lokale Zone Offset
        lzo = lt.wHour - ut.wHour
        ' Wrapping into −12..+12 handles day boundaries. Example: local hour 1 and UTC hour 23
        ' give −22, +24 = 2, shown as "+02". Only whole hours are kept.
        If lzo < -12 Then lzo = lzo + 24
        If lzo > 12 Then lzo = lzo - 24

        Application.DoEvents()
        Kernel32.GetSystemTime(ut)
        Dim us As Short = ut.wSecond
        ' Busy-waits until the UTC second changes, so the returned stamp marks the start of a
        ' fresh second.
        Do
            Application.DoEvents()
            Kernel32.GetSystemTime(ut)
        Loop While ut.wSecond = us

        Dim utcZ As String  'utc Zeit
        ' Format: yyyyMMddHHmmss followed by the signed two-digit hour offset.
        utcZ = ut.wYear.ToString("0000") & ut.wMonth.ToString("00") & ut.wDay.ToString("00") &
            ut.wHour.ToString("00") & ut.wMinute.ToString("00") & ut.wSecond.ToString("00")
        If lzo >= 0 Then
            utcZ = utcZ & "+" & lzo.ToString("00")
        Else
            utcZ = utcZ & "-" & Math.Abs(lzo).ToString("00")
        End If

        WaitAndGetUtc = utcZ
    End Function

    ''' <summary>
    ''' Returns a Boxed Boolean. It finds the first line starting with sItem and puts the text up to
    ''' the first ")" into sData. Example: sItem "ABC(" and line "ABC(12.5)" give "12.5" and True. A
    ''' match without ")" ends the search with False and sData empty.
    ''' </summary>
    Public Function GetIecItem(ByRef sDName As String, ByRef sItem As String, ByRef sData As String) As Object
        Dim DateiNr As Short
        Dim Line As String
        Dim ii, jj As Short
        GetIecItem = False
        sData = ""
        jj = Len(sItem)
        DateiNr = FreeFile()
        ' An open failure jumps past FileClose, since no file number was opened; a later read
        ' error closes the file first.
        On Error GoTo FehlerK
        FileOpen(DateiNr, sDName, OpenMode.Input)
        On Error GoTo Fehler
        Do While Not EOF(DateiNr)
            Line = LineInput(DateiNr)
            If Left(Line, jj) = sItem Then
                Line = Right(Line, Len(Line) - jj)
                jj = Len(Line)
                For ii = 1 To jj
                    If Mid(Line, ii, 1) = ")" Then
                        sData = Left(Line, ii - 1)
                        GetIecItem = True
                        Exit For
                    End If
                Next ii
                Exit Do
            End If
        Loop
        FileClose(DateiNr)
        Exit Function
Fehler:
        FileClose(DateiNr)
FehlerK:
        Exit Function
        Resume Next
    End Function

    ''' <summary>
    ''' True when CInt accepts the text. Out-of-range or non-numeric text raises an error and gives
    ''' False; fractional text is rounded rather than rejected.
    ''' </summary>
    Public Function TestLng(ByRef Text As String) As Boolean
        On Error GoTo Fehler
        Dim Lng As Integer
        Lng = CInt(Text)
        TestLng = True
        Exit Function
Fehler:
        TestLng = False
        Exit Function
        Resume Next
    End Function
    ''' <summary>
    ''' Reorders a 10-character "yyyy?mm?dd" string into "dd.mm.yyyy"; the characters at positions 5
    ''' and 8 are ignored. Any other length gives the placeholder "--.--.----".
    ''' </summary>
    Public Function DatumJJMTToTMJJ(ByRef sJjmt As String) As String
        If Len(sJjmt) = 10 Then
            Return Right(sJjmt, 2) & "." & Mid(sJjmt, 6, 2) & "." & Left(sJjmt, 4)
        Else
            Return ("--.--.----")
        End If
    End Function
    ''' <summary>
    ''' Turns an 8-character "yy?mm?dd" string into "dd.mm.yyyy", using the same 19/20 century rule
    ''' as DatumJToJJ.
    ''' </summary>
    Public Function DatumJMTToTMJJ(ByRef sJmt As String) As String
        Dim myJJMT As String
        If Len(sJmt) = 8 Then
            myJJMT = Right(sJmt, 2) & "." & Mid(sJmt, 4, 2) & "."
            If Left(sJmt, 1) = "9" Then
                myJJMT = myJJMT & "19" & Left(sJmt, 2)
            Else
                myJJMT = myJJMT & "20" & Left(sJmt, 2)
            End If
        Else
            myJJMT = "--.--.----"
        End If
        Return myJJMT
    End Function
    ''' <summary>
    ''' Prefixes a century to a "yy…" string of at least 6 characters; shorter input is marked with
    ''' "--" instead.
    ''' </summary>
    Public Function DatumJMTToJJMT(ByRef sJmt As String) As String
        If Len(sJmt) >= 6 Then
            If Left(sJmt, 1) = "9" Then
                Return ("19" & sJmt)
            Else
                Return ("20" & sJmt)
            End If
        Else
            Return ("--" & sJmt)
        End If
    End Function
    ''' <summary>
    ''' Must run before any tFb* text is shown; until then those fields are Nothing.
    ''' </summary>
    Public Sub TexteInit()
        tFbAnlD = "Fehler beim Anlegen/Öffnen der Datei"
        tFbOeD = "Fehler beim Auffinden/Öffnen der Datei"
        tFbLD = "Fehler beim Einlesen der Datei"
        tFbSD = "Fehler beim Schreiben der Datei"
        tFbUeD = "Fehler beim Übertragen der Datei"
        tFbUmD = "Fehler beim Umbenennen der Datei"
        tFbLoeD = "Fehler beim Löschen der Datei"
        tFbOeSS = "Fehler beim Öffnen der Schnittstelle COM"
        tFbSchSS = "Fehler beim Schließen der Schnittstelle COM"
    End Sub

End Module
