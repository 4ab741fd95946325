' Prepares the shared job record Auftrag from the index file and shows index data in FrmAuswert.
' AuswertIni checks the versions of the two loaded libraries. ReadIndexFile returns the index as
' raw lines. IndexToAuftrag, IndexToText and IndexToChemnitz search those lines for the record
' whose datei attribute matches Auftrag.Quelle, then read it tag by tag up to </telegramm>.
' IndexToChemnitz and MeldToMop move the source file to a new name and rebuild Auftrag.Ziel
' through ExportDName, which reads the updated Quelle, so Quelle must always be set first.
Imports System.IO


Public Module ModAuswert

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '   MoTeASWDll soll mit einer neuen Struktur versorgt werden
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    ' Auswert_Alt.vb enthält noch die auswertenden Funktionen, die die alte Struktur benutzt haben
    ' Übernahme der neuen Definition des Auftrages von MoTeAswDLL
    ' daher hier nur eine informelle Kopie
    Public Structure Auftrag_Typ
        ''' <summary>
        ''' Each Len field sits before the string it measures, and the MarshalAs sizes set how many
        ''' elements each string takes up when the structure is marshalled.
        ''' </summary>
        Public LenQuelle As Short
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=180)> Public Quelle As String      ' bisher: 128
        Public LenZiel As Short
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=180)> Public Ziel As String        ' bisher: 128
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> Public GerName As String ' bisher: 16
        Public EOS1 As Short
        Public GerTypNr As Short
        Public KanNr As Short
        Public LenKanDatenNr As Short
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=90)> Public KanDatenNr As String '   '2BER: darf eigentlich Mpfad sein
        Public LenKanName As Short
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=90)> Public KanName As String ' 2BER: darf eigentlich Mpfad sein
        Public Fehler As Short
        Public LenFehlerText As Short
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=80)> Public FehlerText As String
        Public LenVersorger As Short
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=48)> Public Versorger As String ' 2BER: Protokollierung
        Public KanalIndexAuswertung As Short
        '----------------------------------------------------------------------
        ' fügt initialisierte Werte ein
        '----------------------------------------------------------------------
        Public Sub Initialize()
            ' Only the string fields are reset, to empty strings rather than Nothing. The Len
            ' fields and the numeric fields keep the values they had.
            Quelle = ""
            Ziel = ""
            GerName = ""
            KanDatenNr = ""
            KanName = ""
            FehlerText = ""
            Versorger = ""
        End Sub

        '----------------------------------------------------------------------
        ' klont Struktur in AuftragTyp
        '----------------------------------------------------------------------
        Public Function Clone() As ModAuswert_AuftragTyp.AuftragTyp
            ' Converts this structure to the AuftragTyp of ModAuswert_AuftragTyp by copying each
            ' of the eighteen fields by hand. A field added to either structure must also be added
            ' here, or it is not carried over.
            Dim neu As ModAuswert_AuftragTyp.AuftragTyp
            neu = New ModAuswert_AuftragTyp.AuftragTyp
            neu.Initialize()
            neu.LenQuelle = Me.LenQuelle
            neu.Quelle = Me.Quelle
            neu.LenZiel = Me.LenZiel
            neu.Ziel = Me.Ziel
            neu.GerName = Me.GerName
            neu.EOS1 = Me.EOS1
            neu.GerTypNr = Me.GerTypNr
            neu.KanNr = Me.KanNr
            neu.LenKanDatenNr = Me.LenKanDatenNr
            neu.KanDatenNr = Me.KanDatenNr
            neu.LenKanName = Me.LenKanName
            neu.KanName = Me.KanName
            neu.Fehler = Me.Fehler
            neu.LenFehlerText = Me.LenFehlerText
            neu.FehlerText = Me.FehlerText
            neu.LenVersorger = Me.LenVersorger
            neu.Versorger = Me.Versorger
            neu.KanalIndexAuswertung = Me.KanalIndexAuswertung

            Return neu
        End Function

    End Structure

    '----------- Funktionen ---------------------------------------------------

    Public DLLVersion As String

    ''' <summary>
    ''' AuswertIni compares this with the numeric value of the last four of the first 14 characters
    ''' of MoTeDll.Version.
    ''' </summary>
    Private Const K_DLLVersErwartet As Double = 3.44    'ab hier könnten sich die Structur-Definitionen ändern

    Public AswDLLVersion As String

    ''' <summary>
    ''' AuswertIni applies the same check to MoTeAswDll.AswVersion.
    ''' </summary>
    Private Const K_AswVersErwartet As Double = 1.8

    ''' <summary>
    ''' Shared job record that ExportDName, IndexToChemnitz, MeldToMop, IndexToAuftrag and
    ''' IndexToText read and rewrite. Its Quelle selects which index record the index readers use.
    ''' </summary>
    Public Auftrag As ModAuswert_AuftragTyp.AuftragTyp

    '   Auftragstyp enthält die Informationen, welche Geräteparameter in frmAuswert eingestellt werden sollen, 
    '   z.B. am Bildschirm bearbeitete Logbuch-Datei ausgewertet werden soll
    Public Structure IndexTyp
        Dim Name As String ' Geräteparameter
        Dim GerName As String
        Dim AusleseZp As String
        Dim FCode As String
        Dim BattKap As String
        Dim BattX As String
    End Structure
    ''' <summary>
    ''' The path is built by plain concatenation, so SysIniPath has to end with a path separator for
    ''' this to name a file inside that folder.
    ''' </summary>
    Public K_IndexFile As String = SysIniPath & "index.xml"

    Public IndexSatz As IndexTyp
    Public ListeArt As Short
    Public Const kListeArtBatterie As Short = 0
    Public Const kListeArtFehler As Short = 1

    ''' <summary>
    ''' Only warns. After a failed check or a failed load the program continues, and each version
    ''' string holds either the truncated version text or a marker text.
    ''' </summary>
    Public Sub AuswertIni()
        Try
            DLLVersion = Left(MoTeDll.Version, 14)
            ' Val reads the last four characters with a period as the decimal separator in any
            ' culture. A version ending in "3.40" gives 3.4, which is below 3.44 and shows the
            ' message.
            If Val(Right(DLLVersion, 4)) < K_DLLVersErwartet Then
                MsgBox("Falsche Version von MOTE_DLL", MsgBoxStyle.Critical, "MoTe")
            End If
        Catch ex As Exception
            ' Any exception while reading the version lands here, including the library failing to
            ' load. DLLVersion then holds a readable marker instead of a version.
            MsgBox("MOTE_DLL kann nicht geladen werden" & vbLf &
                   "Kein Abrufen oder Auswerten durchführbar", MsgBoxStyle.Critical, "MoTe")
            DLLVersion = "MOTE_DLL fehlt!"
        End Try
        Try
            AswDLLVersion = Left(MoTeAswDll.AswVersion, 14)
            If Val(Right(AswDLLVersion, 4)) < K_AswVersErwartet Then
                MsgBox("Falsche Version von MOTE_ASW", MsgBoxStyle.Critical, "MoTe")
            End If
        Catch ex As Exception
            MsgBox("MOTE_ASW kann nicht geladen werden" & vbLf &
                   "Kein Abrufen oder Auswerten durchführbar", MsgBoxStyle.Critical, "MoTe")
            AswDLLVersion = "MOTE_ASW fehlt!"
        End Try
    End Sub

    Public Function ExportDName() As String
        ' Strips Einst.VDaten plus one separator character from the front of Auftrag.Quelle,
        ' keeping only the file part. With a VDaten of 4 characters and a Quelle of 17, the
        ' rightmost 12 remain. Quelle therefore has to lie directly under Einst.VDaten.
        Dim DName As Object = Right(Trim(Auftrag.Quelle.ToString), Len(Trim(Auftrag.Quelle.ToString)) - Len(Einst.VDaten) - 1)

        ' When Namensgebung is above 1, an underscore is put in front of the name. Otherwise the
        ' underscore replaces the first character, so "1234567D.TBK" becomes "_234567D.TBK".
        If Einst.Namensgebung > 1 Then
            DName = "_" & DName
        Else
            DName = "_" & Right(CStr(DName), Len(DName) - 1)
        End If
        Return DName
    End Function

    Public Const MeldLiFo As Boolean = True '   gesichert
    Public Const K_MlMaxD As Short = 1000 '   hochdrücken
    Public Const K_MlMaxE As Short = 30000 '   hochdrücken

    ''' <summary>
    ''' Returns the index file as raw lines. The list is empty when the file does not exist. On a
    ''' read error it holds the lines read before the failure, because the exception is only logged.
    ''' </summary>
    Public Function ReadIndexFile() As List(Of String)
        ReadIndexFile = New List(Of String)
        If FileExist(K_IndexFile) Then
            ' FreeFile hands out an unused file number, and the Finally block releases it even
            ' when reading fails.
            Dim hVFile As Short = FreeFile()
            Try
                FileOpen(hVFile, K_IndexFile, OpenMode.Input)
                Do Until EOF(hVFile)
                    ReadIndexFile.Add(LineInput(hVFile))
                Loop
            Catch ex As Exception
                Call WriteExceptionLog(ex)
            Finally
                FileClose(hVFile)
            End Try
        End If
    End Function

    '   Dateinamen vom Auftragstyp werden für die Übergabe an die ASW-DLL angepasst
    '   Anmerkung: das geht inzwischen (1.8) weniger weit; in Prozedur AswFrei findet die Umbenennung der fertigen Ausgabedatei statt
    Public Function IndexToChemnitz(iKanal As Short, ByRef Intervall As String, ByRef iName As Short) As Boolean
        IndexToChemnitz = True
        Dim KanSer As String = "", Kanal As String = ""
        ' Finds the last index record for Auftrag.Quelle and reads its kanal and geraetename
        ' entries into a channel letter and a serial part. From these and the current date it
        ' builds a short file name in Einst.VDaten, moves the source there and points Auftrag at
        ' it. The result is always True; failures such as an unreadable source reach the caller as
        ' exceptions. iName = 1 selects the seven-character serial form, and Intervall "T" or "H"
        ' replaces the year digit.
        Dim M As List(Of String) = ReadIndexFile()

        Dim sFilename As String = Trim(Auftrag.Quelle.ToString)
        If M.Count > 0 Then
            Dim MonSatz As String = ""
            ' The match ignores case and needs datei="..." to hold exactly the trimmed
            ' Auftrag.Quelle.
            Dim MTid As String = ("datei=" + Chr(34) + sFilename + Chr(34)).ToLower
            ' The search runs from the end, so when a file appears in several records the newest
            ' one wins. IndexToAuftrag and IndexToText take the first instead.
            Dim i As Integer = M.Count - 1
            Do While 0 <= i
                MonSatz = M(i)
                If MonSatz.ToLower.Contains(MTid) Then Exit Do
                i -= 1
            Loop
            ' Without a record for this file nothing is read, so no other file's channel or name is
            ' taken.
            If i < 0 Then i = M.Count
            '   gefundenen Monatssatz auswerten, aber nur bis zum Ende des Datensatzes oder bis zum nächsten Datensatzbeginn
            For i = i + 1 To M.Count - 1
                ' Reading stops at </telegramm>, so entries of the following record are not taken.
                MonSatz = M(i)
                If MonSatz.ToLower.Contains("</telegramm>") Then Exit For
                '   anschließend die hinzugefügten Trenner </> wieder entfernen
                Dim mKey1 = Mid(MonSatz, InStr(MonSatz, "<") + 1)
                mKey1 = Mid(mKey1, 1, InStr(mKey1, ">") - 1)
                MonSatz = Mid(MonSatz, InStr(MonSatz, ">") + 1)
                MonSatz = Mid(MonSatz, 1, InStr(MonSatz, "<") - 1)
                MonSatz = MonSatz.Trim
                Select Case mKey1
                    Case "kanal"
                        '   hier Zweifächrigkeit behandeln
                        Auftrag.KanName = MonSatz
                        ' The full channel list is stored in Auftrag before MonSatz is narrowed to
                        ' one channel below.
                        Auftrag.LenKanName = Len(MonSatz)
                        ' A semicolon means two channels in one entry. The shared flag mZwei
                        ' selects the second one and is cleared after use. For "DATEN;ELOG", mZwei
                        ' False gives start 1 and length 5, "DATEN"; mZwei True gives start 7 and
                        ' length 4, "ELOG".
                        If InStr(1, MonSatz, ";") <> 0 Then
                            Dim sPos As Short = 1
                            If mZwei Then
                                sPos = InStr(1, MonSatz, ";") + 1
                                mZwei = False
                            End If
                            Dim iLaenge As Short
                            If InStr(sPos, MonSatz, ";") <> 0 Then iLaenge = InStr(sPos, MonSatz, ";") - sPos _
                            Else iLaenge = Len(MonSatz) - sPos + 1
                            MonSatz = Mid(MonSatz, sPos, iLaenge)
                        End If
                        ' The channel becomes one character of the file name: D, E or N. Any other
                        ' name falls back to iKanal turned into its digits, so 3 gives "3".
                        Select Case UCase(MonSatz)
                            Case "DATEN" : Kanal = "D"
                            Case "EICHLOGB", "ELOG", "EILOG" : Kanal = "E"
                            Case "NIEILOGB", "NLOG", "NELOG" : Kanal = "N"
                            Case Else : Kanal = iKanal
                        End Select
                    Case "geraetename"
                        ' The serial part depends on the device type already in Auftrag.GerTypNr,
                        ' so that field must be set before this call. With iName = 1, SU2 and SU3
                        ' take seven characters from position 6, and the default case takes the
                        ' last seven.
                        Select Case Auftrag.GerTypNr
                            Case eGert.SU2
                                If iName = 1 Then
                                    KanSer = Mid(MonSatz, 6, 7)
                                Else
                                    KanSer = Left(MonSatz, 12)
                                End If
                            Case eGert.SU3
                                If iName = 1 Then
                                    KanSer = Mid(MonSatz, 6, 7)
                                Else
                                    KanSer = Left(MonSatz, 14)
                                End If
                            Case eGert.SUXP
                                If iName = 1 Then
                                    KanSer = Right(TrimN(MonSatz, 7), 7)
                                Else
                                    If Left(MonSatz, 6) = Space(6) Then
                                        KanSer = LTrimN(MonSatz, 14)
                                    Else
                                        KanSer = MonSatz
                                    End If
                                End If
                            Case Else
                                If iName = 1 Then
                                    KanSer = Right(MonSatz, 7)
                                Else
                                    KanSer = MonSatz
                                End If
                        End Select
                End Select
            Next i
        End If
        ' Lookup table indexed by the character code masked to 7 bits, plus one. A "0" at a
        ' position marks a character that may not appear in the file name.
        Dim sErlaubt As  _
        String = "00000000000000000000000000000000010111111100010011111111110000001111111111111111111111111110000111111111111111111111111111110110"
        For icl As Integer = 1 To Len(KanSer)
            Dim ik As Short = Asc(Mid(KanSer, icl, 1)) And 127
            If Mid(sErlaubt, ik + 1, 1) = "0" Then
                ' Disallowed characters are replaced in place: the one equal to K_SP becomes "-",
                ' all others become "$". The length of KanSer therefore never changes.
                If ik = K_SP Then
                    Mid(KanSer, icl, 1) = "-"
                Else
                    Mid(KanSer, icl, 1) = "$"
                End If
            End If
        Next

        ' The name is the serial, the channel letter, a dot, then the interval letter or the last
        ' digit of the year, then month and day as one character each. Values 1 to 9 are written
        ' as digits and 10 upward as letters from "A", so month 11 is "B" and day 20 is "K".
        ' Serial "1234567", channel "D" and Intervall "T" then give "1234567D.TBK".
        Dim lab As String = KanSer & Kanal & "."
        If Intervall = "T" Or Intervall = "H" Then
            lab = lab & Intervall
        Else
            lab = lab & Right(CStr(Year(Now)), 1)
        End If

        Dim i2 As Short = Month(Now)
        If i2 > 9 Then lab = lab & Chr(Asc("A") + (i2 - 10)) Else lab = lab & Chr(Asc("0") + i2)

        i2 = DateAndTime.Day(Now)
        If i2 > 9 Then lab = lab & Chr(Asc("A") + (i2 - 10)) Else lab = lab & Chr(Asc("0") + i2)
        lab = System.IO.Path.Combine(Einst.VDaten, lab)

        ' Any older file with the target name is removed first, so the copy creates it fresh.
        If FileExist(lab) Then File.Delete(lab)
        ' The source is read whole only to test whether it is empty. An empty source is deleted
        ' without a copy, yet Auftrag.Quelle still gets the new name.
        Dim inhalt As String = System.IO.File.ReadAllText(sFilename)
        '   leere Prot-Datei nicht umbenennen
        If Not String.IsNullOrEmpty(inhalt) Then
            '   Copy als Ersatz für Rename, sonst ist die Quelldatei gelöscht
            DateiCopyOM(sFilename, lab)
        End If
        File.Delete(sFilename)
        ' Quelle is updated before Ziel because ExportDName derives the export name from the
        ' current Auftrag.Quelle.
        With Auftrag
            .Quelle = lab
            .LenQuelle = CShort(Len(lab))
            .Ziel = System.IO.Path.Combine(Einst.VExport, ExportDName)
            .LenZiel = CShort(Len(Trim(.Ziel)))
        End With
    End Function

    '===================================  Beginn Anderung  ===========================================
    '   eingeführt in mMoTe.201203.198
    '   der Name stammt aus der Mokris-Zeit
    '   wird die Meldliste ohne Abschluss benötigt, wird hier ein Rename ausgeführt
    '   mit Abschluss wird die DLL gerufen
    Public Sub MeldToMop(NeuName As String)

        ' Moves the current source file to NeuName, replacing any file of that name, then rebuilds
        ' Ziel from the new Quelle through ExportDName, so these assignments must stay in this
        ' order. A failed rename goes to the caller and leaves Auftrag unchanged.
        If FileExist(NeuName) Then Call Kill(NeuName)

        Rename(Auftrag.Quelle.ToString, NeuName)
        With Auftrag
            .Quelle = NeuName
            .LenQuelle = CShort(Len(NeuName))
            .Ziel = System.IO.Path.Combine(Einst.VExport, ExportDName)
            .LenZiel = CShort(Len(Trim(.Ziel)))
        End With
    End Sub

    ''' <summary>
    ''' Copies A.Quelle line by line to A.Ziel. On success it clears the module-level
    ''' Auftrag.Fehler, not A.Fehler. Errors are shown in a message box and are not raised.
    ''' </summary>
    Public Sub AuswertungRoh(ByRef A As ModAuswert_AuftragTyp.AuftragTyp)
        Dim sZeile As String
        Dim VIPut, VIOut As Short

        Try
            VIPut = FreeFile()
            FileOpen(VIPut, A.Quelle.ToString, OpenMode.Input)
            VIOut = FreeFile()
            FileOpen(VIOut, A.Ziel, OpenMode.Output)
            sZeile = ""
            Dim iZeile As Short = 1
            Do While EOF(VIPut) = False
                ' Whole lines are copied, commas and quotes included.
                sZeile = LineInput(VIPut)
                PrintLine(VIOut, sZeile)
                ' A form feed follows every K_DruZeilen lines.
                If iZeile = K_DruZeilen Then
                    PrintLine(VIOut, Chr(K_FF))
                    ' Resetting to 0 lets the increment below bring the counter back to 1 for the
                    ' next line, so with K_DruZeilen = N the extra line follows lines N, 2N and so
                    ' on.
                    iZeile = 0
                End If
                iZeile = iZeile + 1
            Loop
            Auftrag.Fehler = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' VIOut is still 0 when the source could not be opened, and FileClose(0) would close
            ' every file.
            FileClose(VIPut)
            If VIOut <> 0 Then FileClose(VIOut)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the device and channel fields of Auftrag from the first index record whose datei
    ''' attribute matches Auftrag.Quelle. It returns False when the index is empty, no record
    ''' matches or no tagged entry is read. Exceptions are only logged.
    ''' </summary>
    Public Function IndexToAuftrag() As Boolean
        Dim oGerCfg As Mote.GerCFG
        Dim Start As Integer, M As List(Of String)
        Dim MonSatz As String
        IndexToAuftrag = False
        M = ReadIndexFile()
        If M.Count = 0 Then Exit Function

        Try
            Dim MTid As String = ("datei=" + Chr(34) + Trim(Auftrag.Quelle.ToString) _
                                + Chr(34)).ToLower
            ' If no line matches, Start ends at M.Count. The loop below then starts past the end,
            ' reads nothing, and the result stays False.
            For Start = 0 To (M.Count - 1)
                MonSatz = M(Start)
                If MonSatz.ToLower.Contains(MTid) Then Exit For
            Next

            oGerCfg = New Mote.GerCFG

            For Start = Start + 1 To (M.Count - 1)
                MonSatz = M(Start)
                If MonSatz.ToLower.Contains("</telegramm>") Then Exit For

                Dim mKey1 = Mid(MonSatz, InStr(MonSatz, "<") + 1)
                mKey1 = Mid(mKey1, 1, InStr(mKey1, ">") - 1)

                MonSatz = Mid(MonSatz, InStr(MonSatz, ">") + 1)
                ' A line without a closing tag ends the record early.
                If MonSatz.Contains("<") Then
                    MonSatz = Mid(MonSatz, 1, InStr(MonSatz, "<") - 1)
                    MonSatz = MonSatz.Trim
                Else
                    Exit For
                End If

                Select Case mKey1
                    Case "geraetename"
                    ' GerTypNr defaults to SU2 here and is refined only when a later datenblock
                    ' entry finds the device and block in the configuration. For that, geraetetyp
                    ' has to come before datenblock in the record.
                    Case "geraetetyp"
                        Auftrag.GerName = MonSatz
                        Auftrag.GerTypNr = eGert.SU2
                        If MonSatz <> "SU2" Then
                            Dim GerName As String
                            If MonSatz.Length >= 4 Then
                                GerName = MonSatz.Substring(0, 4)
                            Else
                                GerName = MonSatz
                            End If
                            Dim iSUIndex As Integer = oGerCfg.GerNameToIndex(GerName)
                        End If
                    Case "kanal"
                        Auftrag.KanName = MonSatz
                        Auftrag.LenKanName = Len(MonSatz)
                    Case "datenblock"
                        Auftrag.KanDatenNr = MonSatz
                        Auftrag.LenKanDatenNr = Len(MonSatz)

                        If Auftrag.GerName <> "SU2" Then
                            Dim iSUIndex As Integer = oGerCfg.GerNameToIndex(Auftrag.GerName)
                            ' GerNameToIndex and KanDatenNrToIndex report a missing entry as -1,
                            ' and GerTypNr then keeps its SU2 default.
                            If iSUIndex <> -1 Then
                                Dim iKanDatenNrIndex As Short = oGerCfg.KanDatenNrToIndex(iSUIndex, RTrim(Auftrag.KanDatenNr))
                                If iKanDatenNrIndex <> -1 Then Auftrag.GerTypNr = oGerCfg.EKan(iSUIndex, iKanDatenNrIndex).TypNr
                            End If
                        End If

                End Select
                ' Set inside the loop, so any entry that has a closing tag counts, even one with
                ' an unknown key.
                IndexToAuftrag = True
            Next
        Catch ex As Exception
            Call WriteExceptionLog(ex)
        End Try

    End Function

    ''' <summary>
    ''' Builds a multi-line text of the first matching record's entries, with fixed-width labels,
    ''' for display in frm. As a side effect it refills frm's channel list from the kanal entry.
    ''' Unknown keys are skipped, and an empty string comes back when the index is empty or no
    ''' record matches.
    ''' </summary>
    Public Function IndexToText(frm As FrmAuswert) As String
        Dim M As List(Of String)

        M = ReadIndexFile()
        If M.Count = 0 Then Return ""

        Dim Start As Integer, MonSatz As String, Auslese As String = ""

        Try
            Dim MTid As String = ("datei=" + Chr(34) + Trim(Auftrag.Quelle.ToString) _
                                + Chr(34)).ToLower
            For Start = 0 To (M.Count - 1)
                MonSatz = M(Start)
                If MonSatz.ToLower.Contains(MTid) Then Exit For
            Next

            For Start = Start + 1 To (M.Count - 1)
                MonSatz = M(Start)
                If MonSatz.ToLower.Contains("</telegramm>") Then Exit For

                Dim mKey1 = Mid(MonSatz, InStr(MonSatz, "<") + 1)
                mKey1 = Mid(mKey1, 1, InStr(mKey1, ">") - 1)

                MonSatz = Mid(MonSatz, InStr(MonSatz, ">") + 1)
                MonSatz = Mid(MonSatz, 1, InStr(MonSatz, "<") - 1)
                MonSatz = MonSatz.Trim

                Select Case mKey1
                    Case "kanal"
                        Auslese = Auslese & "Kanal:                    " & MonSatz & vbNewLine
                        FillCboKanal(frm, (MonSatz))
                    Case "geraetename"
                        Auslese = Auslese & "Gerätename:               " & MonSatz & vbNewLine
                    Case "geraetetyp"
                        Auslese = Auslese & "Gerätetyp:                " & MonSatz & vbNewLine
                    Case "von"
                        Auslese = Auslese & "Auslesung von (JJ-MM-TT): " & MonSatz & vbNewLine
                    Case "bis"
                        Auslese = Auslese & "Auslesung bis (JJ-MM-TT): " & MonSatz & vbNewLine
                    Case "datum"
                        Auslese = Auslese & "Auslesedatum (JJ-MM-TT):  " & MonSatz & vbNewLine
                    Case "zeit"
                        Auslese = Auslese & "Auslesezeit:              " & MonSatz & vbNewLine
                    Case "datumzeit"
                        ' GetLesbarDtUhrZz returns the raw value when it cannot parse it.
                        Auslese = Auslese & "Auslesedatum:             " & GetLesbarDtUhrZz(MonSatz) & vbNewLine

                End Select
            Next
        Catch ex As Exception
            Call WriteExceptionLog(ex)
        End Try
        Return Auslese
    End Function

    ''' <summary>
    ''' Expects two-digit year, month, day, hour, minute and second, followed by a signed hour
    ''' offset such as "+01". The offset is added to the hour, and the day moves when the sum leaves
    ''' 0 to 23: hour 23 with "+01" becomes 00 on the next day, and hour 00 with "-02" becomes 22 on
    ''' the previous day. A parse error returns the input unchanged.
    ''' </summary>
    Public Function GetLesbarDtUhrZz(ByRef mUTC As String) As String
        On Error GoTo SchlLesDatZz
        Dim TmpStr As String
        Dim mKorr As Short = CShort(Mid(mUTC, 13, 3))
        Dim DTres As DateTime
        Dim mStd As Short = CShort(Mid(mUTC, 7, 2))
        mStd += mKorr
        Dim mTAEnd As Short
        If mStd > 23 Then
            mTAEnd = 1
            mStd -= 24
        Else
            If mStd < 0 Then
                mTAEnd = -1
                mStd += 24
            Else
                mTAEnd = 0
            End If
        End If
        ' DateSerial gets the two-digit year as it is, so the century depends on how DateSerial
        ' treats years below 100.
        DTres = DateSerial(CInt(Mid(mUTC, 1, 2)), CInt(Mid(mUTC, 3, 2)), CInt(Mid(mUTC, 5, 2)))
        DTres = DateAdd(DateInterval.Day, mTAEnd, DTres)
        ' DTres has a midnight time part, so concatenation renders only its date in the current
        ' culture's format. Minutes and seconds are copied unchanged because the offset is whole
        ' hours.
        TmpStr = DTres & " " & mStd.ToString("00") & ":" & Mid(mUTC, 9, 2) & ":" & Mid(mUTC, 11, 2)
        ' Offsets +00 to +04 get a zone name padded to four characters. Any other offset is shown
        ' raw with "h", for example "-05h".
        Select Case Mid(mUTC, 13, 3)
            Case "+00", "-00" : Return TmpStr & " GMT "
            Case "+01" : Return TmpStr & " MEZ "
            Case "+02" : Return TmpStr & " MESZ"
            Case "+03" : Return TmpStr & " OEZ "
            Case "+04" : Return TmpStr & " OESZ"
            Case Else : Return TmpStr & " " & Mid(mUTC, 13, 3) & "h"
        End Select
' Each branch of the Select returns, so this label is reached only through On Error.
SchlLesDatZz:
        Return mUTC
    End Function

    ''' <summary>
    ''' Replaces the combo items with the semicolon-separated channels of mKanale and gives each
    ''' item its 1-based position as item data. frameKanal is shown only when more than one position
    ''' was read. "DATEN;ELOG" adds items with data 1 and 2, ends at mCplKanNr = 3 and shows the
    ''' frame. "DATEN" alone ends at 2 and hides it.
    ''' </summary>
    Public Sub FillCboKanal(frm As FrmAuswert, ByRef mKanale As String)
        Dim mCplKanNr As Short, mKanal As String
        ' The split works on a copy, so GetNextKanal does not empty the caller's string.
        Dim mKanNeu As String = mKanale
        mCplKanNr = 1
        frm.cboKanal.Items.Clear()

        mKanal = GetNextKanal(mKanNeu)
        Do
            If Not String.IsNullOrEmpty(mKanal) Then
                frm.cboKanal.Items.Add(Trim(mKanal))
                Compatibility.VB6.Support.SetItemData(frm.cboKanal, mCplKanNr - 1, mCplKanNr)
            End If
            ' The loop ends at the first empty segment, so for "DATEN;;ELOG" only DATEN is listed.
            mKanal = GetNextKanal(mKanNeu)
            mCplKanNr += 1
        Loop Until Trim(mKanal) = ""
        If frm.cboKanal.Items.Count > 0 Then frm.cboKanal.SelectedIndex = 0
        If mCplKanNr > 2 Then
            frm.frameKanal.Visible = True
        Else
            frm.frameKanal.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the text before the first semicolon and leaves the text after it in mstring. Without
    ''' a semicolon it returns the whole string and empties mstring, so repeated calls walk the list
    ''' and then return "".
    ''' </summary>
    Public Function GetNextKanal(ByRef mstring As String) As String 'zur Trennung der Kanalliste
        Dim i As Short
        i = InStr(1, mstring, ";")
        If i = 0 Then
            GetNextKanal = mstring
            mstring = ""
        Else
            GetNextKanal = Left(mstring, i - 1)
            mstring = Right(mstring, Len(mstring) - i)
        End If
    End Function

    ''' <summary>
    ''' Maps the first two characters of a sync response to a short status word. "0512" is cut to
    ''' "05" and gives "unnötig". An unknown code, or one shorter than two characters, gives "".
    ''' </summary>
    Public Function SyncLogText(sAntwort As String) As String
        If Len(sAntwort) > 2 Then sAntwort = Left(sAntwort, 2)
        Select Case sAntwort
            Case "00" : Return "ok"
            Case "01" : Return "verzögert"
            Case "02" : Return "Weite-Err"
            Case "03" : Return "Syntax-Err"
            Case "04" : Return "busy"
            Case "05" : Return "unnötig"
            Case "06" : Return "BCS-Err"
            Case "07" : Return "gekappt"
            Case "08" : Return "gesperrt"
            Case "99" : Return "abgelehnt"
            Case Else : Return ""
        End Select
    End Function

End Module
