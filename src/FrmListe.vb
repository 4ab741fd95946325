' Builds one of two reports from the index file, chosen by ListeArt: a battery change list or an
' error flag list, shown in lvListe and written to a paged text file. On load the form sets its
' title, installs the column sorter and calls ListeErstellen. ListeErstellen fills the list
' through IndexToBatterie or IndexToFehlerFlag, then writes the file with WriteBatterieFile or
' WriteFehlerFile. Both fill routines find each "datei=" line and parse the tagged lines after it
' into the shared IndexSatz record through IndexToIndexSatz. They keep one row per device
' (battery) or per device and fault code (error flags), refreshing a row when a newer reading
' turns up. hIndexFile is opened by the fill routine and read by IndexToIndexSatz, so the parser
' only works while a fill routine holds it open.
Option Strict Off
Option Explicit On

Partial Friend Class FrmListe
	Inherits System.Windows.Forms.Form

	Private hIndexFile As Short 'FileNumber aller Files
	''' <summary>
	''' Set in FrmListe_Load and used as the window title, as the report heading in both Write
	''' functions, and as Anzeige.Text when BefDrucken is clicked.
	''' </summary>
	Private ListeHeader As String
	''' <summary>
	''' Created in FrmListe_Load before ListeErstellen runs, because both fill routines set its
	''' SortColumn and Order directly.
	''' </summary>
	Private lvwColSorter As ListViewColumnSort

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        ' Runs after InitializeComponent because it sets properties on the form that the designer
        ' code has already set up.
        InitControls()
    End Sub

	Private Sub BefSchließen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefSchließen.Click
		Close()
	End Sub

	Private Sub BefDrucken_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefDrucken.Click
		' Anzeige carries the title here, and ListeErstellen has already set Anzeige.DateiName to
		' the report file, before FrmAnzeigeS is opened.
		Anzeige.Text = ListeHeader
		Close()
		Dim xfrm As New FrmAnzeigeS
		xfrm.Show()
	End Sub

	Private Sub ListeErstellen()
		' kListeArtBatterie builds the battery list; any other value builds the error flag list. The
		' report is written right after the list is filled and sorted, so it follows the default
		' sort order. Later column clicks do not change the file.
		If ListeArt = kListeArtBatterie Then
			Call IndexToBatterie()
			Anzeige.DateiName = Einst.VAktuell & "\Battwechsel.txt"
			Call WriteBatterieFile(Anzeige.DateiName)
		Else
			Call IndexToFehlerFlag()
			Anzeige.DateiName = Einst.VAktuell & "\Fehlerflag.txt"
			Call WriteFehlerFile(Anzeige.DateiName)
		End If
	End Sub

	Private Sub FrmListe_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		lvListe.Items.Clear()
		If ListeArt = kListeArtBatterie Then
			ListeHeader = "Batteriewechselliste"
		Else
			ListeHeader = "Fehlerflagliste"
		End If
		Text = ListeHeader
        ' Must come before ListeErstellen, since IndexToFehlerFlag and IndexToBatterie assign to
        ' lvwColSorter and would fail on an unset sorter.
        lvwColSorter = New ListViewColumnSort
        lvListe.ListViewItemSorter = lvwColSorter
		' Lets queued window messages, such as painting the new title, be handled before the index
		' file is read.
		System.Windows.Forms.Application.DoEvents()
		Call ListeErstellen()
	End Sub

	' Bei Klick auf einen Spaltenkopf wird sortiert
   Private Sub lvListe_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvListe.ColumnClick

        ' Bestimmen, auf welche Spalte geklickt wurde
        If e.Column = Me.lvwColSorter.SortColumn Then
            ' Sortierrichtung wechseln, wenn auf dieselbe Spalte wie beim letzten Mal
            ' geklickt wird.
            If Me.lvwColSorter.Order = System.Windows.Forms.SortOrder.Ascending Then
                Me.lvwColSorter.Order = System.Windows.Forms.SortOrder.Descending
            Else
                Me.lvwColSorter.Order = System.Windows.Forms.SortOrder.Ascending
            End If
        Else
            ' 'sortieren'-Element vom Komparator auf Klickspalte festlegen und Sortierreihenfolge auf 'aufsteigend' setzen
            Me.lvwColSorter.SortColumn = e.Column
            Me.lvwColSorter.Order = System.Windows.Forms.SortOrder.Ascending
        End If
        ' Eigentliche Sortieraktion
        Me.lvListe.Sort()
    End Sub

	''' <summary>
	''' Turns the highest set bit of the low 12 bits into a text and clears that bit in FCode
	''' (ByRef), so callers can loop until FCode is 0. Bit &amp;H800 is checked first and &amp;H1
	''' last. ibAlt changes only the texts for &amp;H200 and &amp;H100. Example: FCode &amp;H0805
	''' gives "CI1" and leaves &amp;H0005; the next call gives "P-Sensor" and leaves &amp;H0001; the
	''' third gives "P &lt; Pmin" and leaves 0.
	''' </summary>
	Private Function FehlerBitToText(ByRef FCode As Short, ByVal ibAlt As Boolean) As String

		If (FCode And &H800S) <> 0 Then
			FehlerBitToText = "CI1"
			FCode = FCode And Not &H800S
		ElseIf (FCode And &H400S) <> 0 Then 
			FehlerBitToText = "TW gelöscht"
			FCode = FCode And Not &H400S
		ElseIf (FCode And &H200S) <> 0 Then 
			If ibAlt Then
				FehlerBitToText = "TW Fehler Eepr"
            Else
                FehlerBitToText = "V2-Ausfall"
            End If
            FCode = FCode And Not &H200S
		ElseIf (FCode And &H100S) <> 0 Then 
			If ibAlt Then
				FehlerBitToText = "TW aus Eepr"
            Else
                FehlerBitToText = "V1-Ausfall"
            End If
            FCode = FCode And Not &H100S
		ElseIf (FCode And &H80S) <> 0 Then 
			FehlerBitToText = "Batt.sp. < 5.8V"
			FCode = FCode And Not &H80S
		ElseIf (FCode And &H40S) <> 0 Then 
			FehlerBitToText = "Batt.kap. < 5%"
			FCode = FCode And Not &H40S
		ElseIf (FCode And &H20S) <> 0 Then 
			FehlerBitToText = "T-Sensor"
			FCode = FCode And Not &H20S
		ElseIf (FCode And &H10S) <> 0 Then 
			FehlerBitToText = "T > Tmax"
			FCode = FCode And Not &H10S
		ElseIf (FCode And &H8S) <> 0 Then 
			FehlerBitToText = "T < Tmin"
			FCode = FCode And Not &H8S
		ElseIf (FCode And &H4S) <> 0 Then 
			FehlerBitToText = "P-Sensor"
			FCode = FCode And (Not &H4S)
		ElseIf (FCode And &H2S) <> 0 Then 
			FehlerBitToText = "P > Pmax"
			FCode = FCode And (Not &H2S)
		ElseIf (FCode And &H1S) <> 0 Then 
			FehlerBitToText = "P < Pmin"
			FCode = FCode And (Not &H1S)
		Else 
			' Reached when none of the low 12 bits is set. Clearing the top four bits then makes
			' FCode 0, so a caller's loop ends. For example &H1000 yields "(siehe Meldebuch)" and
			' 0. A FCode of 0 also ends up here.
			FehlerBitToText = "(siehe Meldebuch)"
			FCode = FCode And (Not &HF000S)
		End If
	End Function

    ''' <summary>
    ''' Parses one record from hIndexFile, one line per tag, into IndexSatz, stopping at
    ''' "&lt;/telegramm&gt;" or end of file. The caller must already have read the "datei=" line. It
    ''' returns True only if the closing tag was reached and name, device type and reading time are
    ''' all filled.
    ''' </summary>
    Public Function IndexToIndexSatz() As Boolean
        Dim Satz As String
        Dim Elem As String

        ' Every field is reset first, so values from the previous record can never leak into this
        ' one.
        With IndexSatz
            .Name = ""
            .GerName = ""
            .AusleseZp = ""
            .FCode = ""
            .BattKap = ""
            .BattX = ""
        End With
        On Error GoTo IndexToIndexSatzFehler
        Satz = LineInput(hIndexFile)
        Do Until EOF(hIndexFile) Or InStr(Satz, "</telegramm>") > 0
            ' Takes the tag name between the first "<" and the next ">", then the trimmed value
            ' between the first ">" and the next "<". Example: "<fcode>0805</fcode>" gives Elem
            ' "fcode" and Satz "0805". A line without ">" causes an error, which the handler turns
            ' into False.
            Elem = Mid(Satz, InStr(Satz, "<") + 1)
            Elem = Mid(Elem, 1, InStr(Elem, ">") - 1)
            Satz = Mid(Satz, InStr(Satz, ">") + 1)
            Satz = Trim(Mid(Satz, 1, InStr(Satz, "<") - 1))
            Select Case Elem
                Case "geraetename"
                    IndexSatz.Name = Satz
                Case "geraetetyp"
                    IndexSatz.GerName = Satz
                Case "datum"
                    If Len(Satz) = 8 Then IndexSatz.AusleseZp = DatumJMTToJJMT(Satz)
                Case "zeit"
                    ' Appends the time to the date already stored, so "datum" must come before
                    ' "zeit" in the record; otherwise the time would stand alone.
                    If Len(Satz) = 8 Then IndexSatz.AusleseZp = IndexSatz.AusleseZp & "  " & Satz
                Case "datumzeit"
                    If Len(Satz) = 15 Then
                        Dim sTmp As String = GetLesbarDtUhrZz(Satz) 'TT.MM.JJJJ HH.SS.MM
                        If Len(sTmp) >= 19 Then
                            ' Rebuilds the readable TT.MM.JJJJ HH:MM:SS text as JJJJ-MM-TT, two
                            ' spaces, then time: year from chars 7-10, month 4-5, day 1-2, time
                            ' 12-19. Year-first text lets the StrComp checks and the column sort
                            ' treat a larger string as a later reading.
                            Satz = Mid(sTmp, 7, 4) & "-" & Mid(sTmp, 4, 2) & "-" & Mid(sTmp, 1, 2) & "  " & Mid(sTmp, 12, 8)
                            IndexSatz.AusleseZp = Satz
                        End If
                    End If
                Case "fcode"
                    IndexSatz.FCode = Satz
                Case "battkap"
                    IndexSatz.BattKap = Satz
                Case "battx"
                    IndexSatz.BattX = DatumJMTToJJMT(Satz)
            End Select
            Satz = LineInput(hIndexFile)
        Loop
        ' The closing tag has to be in the last line read; if the file ends first, the record is
        ' rejected even when the fields are filled.
        IndexToIndexSatz = InStr(Satz, "</telegramm>") > 0 And IndexSatz.Name <> "" And IndexSatz.GerName <> "" And IndexSatz.AusleseZp <> ""
        Exit Function
' Any error while reading or cutting a line rejects the record. The outer scan then carries on
' looking for the next "datei=" line from wherever reading stopped.
IndexToIndexSatzFehler:
        IndexToIndexSatz = False
        Exit Function
        Resume Next
    End Function

    ''' <summary>
    ''' Fills lvListe with records whose fault code has a set digit, one row per name, device type
    ''' and code. The five columns are name, device, F-Code, decoded texts and reading time. If the
    ''' index file is missing, the list stays empty and the report holds only its header.
    ''' </summary>
    Public Sub IndexToFehlerFlag()
        Dim Satz As String
        Dim sFehlerText As String
        Dim iFCode As Short
        Dim li As System.Windows.Forms.ListViewItem

        lvListe.Columns.Item(2).Text = "F-Code"
        lvListe.Columns.Item(3).Text = "Fehlertext"
        If Not FileExist(K_IndexFile) Then Exit Sub ' Wenn Indexdatei nicht vorhanden, Übung beenden

        'INDEXDATEI EINLESEN
        hIndexFile = FreeFile()
        FileOpen(hIndexFile, K_IndexFile, OpenMode.Input)
        Do Until EOF(hIndexFile)
            Satz = LineInput(hIndexFile)
            ' Skips lines until one contains "datei="; a record starts only after such a line.
            Do Until EOF(hIndexFile) Or InStr(Satz, "datei=") > 0
                Satz = LineInput(hIndexFile)
            Loop
            ' A "datei=" line at the very end of the file has no record after it and is ignored.
            If Not EOF(hIndexFile) Then 'INHALT NACH DATEI
                If IndexToIndexSatz() Then
                    If CheckFehlerFlagGesetzt(IndexSatz.FCode) Then
                        If CheckFehlerFlagNeu() Then
                            li = lvListe.Items.Add(IndexSatz.Name)
                            ' A new item from Items.Add holds only its text (one subitem), so the
                            ' Insert branches are the ones taken for freshly added rows.
                            If li.SubItems.Count > 1 Then
                                li.SubItems(1).Text = IndexSatz.GerName
                            Else
                                li.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.GerName))
                            End If
                            ' VC2 devices get the other texts for bits &H200 and &H100 in
                            ' FehlerBitToText.
                            Dim bAlt As Boolean = (IndexSatz.GerName = "VC2") ' Flaggenname wechselt bei VC2
                            If li.SubItems.Count > 2 Then
                                li.SubItems(2).Text = IndexSatz.FCode
                            Else
                                li.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.FCode))
                            End If
                            iFCode = HexStrToInt(IndexSatz.FCode)
                            sFehlerText = FehlerBitToText(iFCode, bAlt)
                            ' Each call clears at least one bit, so the loop ends. An iFCode of
                            ' &H0805 builds "CI1, P-Sensor, P < Pmin".
                            Do While iFCode <> 0
                                sFehlerText = sFehlerText & ", " & FehlerBitToText(iFCode, bAlt)
                            Loop
                            If li.SubItems.Count > 3 Then
                                li.SubItems(3).Text = sFehlerText
                            Else
                                li.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, sFehlerText))
                            End If
                            If li.SubItems.Count > 4 Then
                                li.SubItems(4).Text = IndexSatz.AusleseZp
                            Else
                                li.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.AusleseZp))
                            End If
                        End If
                    End If
                End If
            End If
        Loop 'IndexDatei zu Ende
        FileClose(hIndexFile)
        ' Column 4 holds the year-first reading time, so descending order lists the newest
        ' readings first. WriteFehlerFile runs right after this and writes rows in this order.
        lvwColSorter.SortColumn = 4
        lvwColSorter.Order = System.Windows.Forms.SortOrder.Descending
        lvListe.Sort()
    End Sub

    ''' <summary>
    ''' Scans the code text from the right and returns True at the first character that is neither a
    ''' space nor "0". Empty, all-space or all-zero text gives False, so the record is left out.
    ''' Example: "0010" gives True and "00 0" gives False.
    ''' </summary>
    Private Function CheckFehlerFlagGesetzt(ByRef sFCode As String) As Boolean
        CheckFehlerFlagGesetzt = True
        For iIndex As Short = Len(sFCode) To 1 Step -1 ' PrüfRoutine, ob mind 1 Bit gesetzt
            If Mid(sFCode, iIndex, 1) <> " " And Mid(sFCode, iIndex, 1) <> "0" Then Exit Function
        Next iIndex
        CheckFehlerFlagGesetzt = False
    End Function

    ''' <summary>
    ''' Returns False when a row with the same name, device type and F-Code already exists. Before
    ''' that it moves the row's reading time forward if this record is newer, so no duplicate row is
    ''' added. The decoded text needs no update because the code is identical.
    ''' </summary>
    Private Function CheckFehlerFlagNeu() As Boolean
        Dim li As System.Windows.Forms.ListViewItem
        CheckFehlerFlagNeu = False
        For Each li In Me.lvListe.Items
            If li.Text = IndexSatz.Name Then
                If li.SubItems(1).Text = IndexSatz.GerName And li.SubItems(2).Text = IndexSatz.FCode Then
                    ' StrComp returns 1 when the record's time sorts after the row's time, which
                    ' with the year-first format means it is the later reading.
                    If StrComp(IndexSatz.AusleseZp, li.SubItems(4).Text, CompareMethod.Text) = 1 Then 'Index saetz Neuer?
                        If li.SubItems.Count > 4 Then
                            li.SubItems(4).Text = IndexSatz.AusleseZp
                        Else
                            li.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.AusleseZp))
                        End If
                    End If
                    Exit Function
                End If
            End If
        Next
        CheckFehlerFlagNeu = True
    End Function

    ''' <summary>
    ''' Writes the error flag report from the rows of lvListe in their current order and returns
    ''' True only if the whole file was written. ListeErstellen discards the result, so failures
    ''' show only through the message boxes.
    ''' </summary>
    Private Function WriteFehlerFile(ByRef FileName As String) As Boolean
        Dim iDatei As Integer
        Dim iDummi As Short
        Dim iStrLng As Short
        Dim iZeile As Short
        Dim liLief As System.Windows.Forms.ListViewItem
        Dim iFCode As Short

        WriteFehlerFile = False
        ' The first handler covers opening the file, where nothing is open yet. The second, set
        ' right after opening, also closes the file.
        On Error GoTo WriteFehlerFileFehler
        iDatei = FreeFile()
        FileOpen(iDatei, FileName, OpenMode.Output)
        On Error GoTo WriteFehlerFileFehlerFile
        iStrLng = Len(RTrim(Liz.Firma))
        If iStrLng > 58 Then iStrLng = 58
        ' Centres the company name in 58 columns with a length capped at 58. A 20-character name
        ' gets 19 leading spaces; for 21 characters, CInt rounds 18.5 to 18.
        PrintLine(iDatei, Space(CInt((58 - iStrLng) / 2)) _
         & ErsetzeCrLfDurchKomma(RTrim(Liz.Firma)))
        PrintLine(iDatei)
        PrintLine(iDatei, Space(15) & ListeHeader & Space(10) & Now)
        PrintLine(iDatei)
        PrintLine(iDatei, "Pfad: " & Einst.VDaten)
        PrintLine(iDatei)
        PrintLine(iDatei, "Name/Gerätecode          Gerät     F-Code  Fehlertext")
        PrintLine(iDatei, New String("-", 59))
        ' Counts the eight header lines already printed. A form feed follows every K_DruZeilen
        ' lines.
        iZeile = 8
        For Each liLief In lvListe.Items
            ' Pads name, device and code to 25, 10 and 8 columns, always leaving at least one
            ' space, so overlong values push later columns right instead of touching them.
            iStrLng = 25 - Len(liLief.Text)
            If iStrLng < 1 Then iStrLng = 1
            Print(iDatei, liLief.Text & Space(iStrLng))
            iStrLng = 10 - Len(liLief.SubItems(1).Text)
            If iStrLng < 1 Then iStrLng = 1
            Print(iDatei, liLief.SubItems(1).Text & Space(iStrLng))
            Dim bAlt As Boolean = (liLief.SubItems(1).Text = "VC2") ' Flaggenname wechselt bei VC2
            iStrLng = 8 - Len(liLief.SubItems(2).Text)
            If iStrLng < 1 Then iStrLng = 1
            Print(iDatei, liLief.SubItems(2).Text & Space(iStrLng))
            ' The texts are decoded again from the F-Code column rather than taken from column 3,
            ' using the same VC2 rule as the list.
            iFCode = HexStrToInt(liLief.SubItems(2).Text)
            iDummi = iFCode
            ' The first decoded text goes on the row's own line; each further text gets a line of
            ' its own.
            PrintLine(iDatei, FehlerBitToText(iDummi, bAlt))
            iZeile = iZeile + 1
            If iZeile = K_DruZeilen Then
                ' The form-feed line itself is not counted; the counter restarts at 0 for the new
                ' page.
                PrintLine(iDatei, Chr(K_FF))
                iZeile = 0
            End If
            Do While iDummi <> 0
                ' 43 spaces equal the 25 + 10 + 8 column widths, so further texts line up under
                ' the first one in the Fehlertext column.
                PrintLine(iDatei, Space(43) & FehlerBitToText(iDummi, bAlt))
                iZeile = iZeile + 1
                If iZeile = K_DruZeilen Then
                    PrintLine(iDatei, Chr(K_FF))
                    iZeile = 0
                End If
            Loop
        Next
        FileClose(iDatei)
        WriteFehlerFile = True
        Exit Function
WriteFehlerFileFehler:
        MsgBox(tFbAnlD & vbLf & FileName, MsgBoxStyle.Critical, "Fehlerflagliste erstellen")
        Exit Function
        Resume Next
WriteFehlerFileFehlerFile:
        MsgBox(tFbSD & vbLf & FileName, MsgBoxStyle.Critical, "Fehlerflagliste erstellen")
        FileClose(iDatei)
        Exit Function
        Resume Next
    End Function

    ''' <summary>
    ''' Fills lvListe with one row per name and device type that has battery data, holding capacity,
    ''' expected change date and reading time. If the index file is missing, the list stays empty.
    ''' </summary>
    Public Sub IndexToBatterie()
        Dim Satz As String
        Dim liLief As System.Windows.Forms.ListViewItem

        lvListe.Columns.Item(2).Text = "Restkap."
        lvListe.Columns.Item(3).Text = "Vorauss.Wechsel  JJ-M-T"
        If Not FileExist(K_IndexFile) Then Exit Sub ' Wenn Indexdatei nicht vorhanden, Übung beenden

        'INDEXDATEI EINLESEN
        hIndexFile = FreeFile()
        FileOpen(hIndexFile, K_IndexFile, OpenMode.Input)
        Do Until EOF(hIndexFile)
            Satz = LineInput(hIndexFile)
            ' Same record scan as in IndexToFehlerFlag: skip to a "datei=" line, then parse the
            ' record that follows it.
            Do Until EOF(hIndexFile) Or InStr(Satz, "datei=") > 0
                Satz = LineInput(hIndexFile)
            Loop
            If Not EOF(hIndexFile) Then 'INHALT NACH DATEI
                If IndexToIndexSatz() Then
                    If CheckBatterieVorh() Then
                        If CheckBatterieNeu() Then
                            liLief = lvListe.Items.Add(IndexSatz.Name)
                            If liLief.SubItems.Count > 1 Then
                                liLief.SubItems(1).Text = IndexSatz.GerName
                            Else
                                liLief.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.GerName))
                            End If
                            If liLief.SubItems.Count > 2 Then
                                liLief.SubItems(2).Text = IndexSatz.BattKap
                            Else
                                liLief.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.BattKap))
                            End If
                            If liLief.SubItems.Count > 3 Then
                                liLief.SubItems(3).Text = IndexSatz.BattX
                            Else
                                liLief.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.BattX))
                            End If
                            If liLief.SubItems.Count > 4 Then
                                liLief.SubItems(4).Text = IndexSatz.AusleseZp
                            Else
                                liLief.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.AusleseZp))
                            End If
                        End If
                    End If
                End If
            End If
        Loop 'IndexDatei zu Ende
        FileClose(hIndexFile)
        ' Column 3 is the expected change date, and ascending order puts the earliest due change
        ' first in both the list and the report.
        lvwColSorter.SortColumn = 3
        lvwColSorter.Order = System.Windows.Forms.SortOrder.Ascending
        lvListe.Sort()
    End Sub

    ''' <summary>
    ''' A record counts as having battery data if the capacity has more than one character and
    ''' starts with neither "?" nor a space, or if BattX is 8 characters and not all dashes. For
    ''' example "85%" qualifies, while "?" alone or a BattX of "--------" does not.
    ''' </summary>
    Private Function CheckBatterieVorh() As Boolean
        CheckBatterieVorh = True
        If (Len(IndexSatz.BattKap) > 1 And Strings.Left(IndexSatz.BattKap, 1) <> "?" And Strings.Left(IndexSatz.BattKap, 1) <> " ") _
         Or (Len(IndexSatz.BattX) = 8 And IndexSatz.BattX <> "--------") Then
            Exit Function
        End If
        CheckBatterieVorh = False
        Exit Function
    End Function

    ''' <summary>
    ''' Keyed on name and device type only. A newer reading of a known device replaces its capacity,
    ''' change date and time, and the function returns False so no second row appears.
    ''' </summary>
    Private Function CheckBatterieNeu() As Boolean
        Dim li As System.Windows.Forms.ListViewItem

        CheckBatterieNeu = False
        For Each li In Me.lvListe.Items
            If li.Text = IndexSatz.Name Then
                If li.SubItems(1).Text = IndexSatz.GerName Then
                    If StrComp(IndexSatz.AusleseZp, li.SubItems(4).Text, CompareMethod.Text) = 1 Then 'Index saetz Neuer?
                        If li.SubItems.Count > 2 Then
                            li.SubItems(2).Text = IndexSatz.BattKap
                        Else
                            li.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.BattKap))
                        End If
                        If li.SubItems.Count > 3 Then
                            li.SubItems(3).Text = IndexSatz.BattX
                        Else
                            li.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.BattX))
                        End If
                        If li.SubItems.Count > 4 Then
                            li.SubItems(4).Text = IndexSatz.AusleseZp
                        Else
                            li.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, IndexSatz.AusleseZp))
                        End If
                    End If
                    Exit Function
                End If
            End If
        Next
        CheckBatterieNeu = True
    End Function

    ''' <summary>
    ''' Writes the battery report in the current row order, with the same handler layout and paging
    ''' as WriteFehlerFile.
    ''' </summary>
    Private Function WriteBatterieFile(ByRef FileName As String) As Boolean
        Dim iDatei As Integer
        Dim iStrLng As Short
        Dim iZeile As Short
        Dim liLief As System.Windows.Forms.ListViewItem

        WriteBatterieFile = False
        On Error GoTo WriteBatterieFileFehler
        iDatei = FreeFile()
        FileOpen(iDatei, FileName, OpenMode.Output)
        On Error GoTo WriteBatterieFileFehlerFile
        iStrLng = Len(RTrim(Liz.Firma))
        If iStrLng > 58 Then iStrLng = 58
        ' The name length is capped at 58 but centred in 64 columns; a 10-character name gets 27
        ' leading spaces.
        PrintLine(iDatei, Space(CInt((64 - iStrLng) / 2)) _
         & ErsetzeCrLfDurchKomma(RTrim(Liz.Firma)))
        PrintLine(iDatei)
        PrintLine(iDatei, Space(17) & ListeHeader & Space(12) & Now)
        PrintLine(iDatei)
        PrintLine(iDatei, "Pfad: " & Einst.VDaten)
        PrintLine(iDatei)
        PrintLine(iDatei, "Name/Gerätecode       Gerät   Restkap.  Vorauss.Wechsel   erledigt ?")
        PrintLine(iDatei, New String("-", 68))
        iZeile = 8
        For Each liLief In lvListe.Items
            ' Pads name, device and capacity to 22, 8 and 10 columns, with at least one space
            ' each. The change date is converted by DatumJJMTToTMJJ before it is printed at the
            ' end of the line.
            iStrLng = 22 - Len(liLief.Text)
            If iStrLng < 1 Then iStrLng = 1
            Print(iDatei, liLief.Text & Space(iStrLng))
            iStrLng = 8 - Len(liLief.SubItems(1).Text)
            If iStrLng < 1 Then iStrLng = 1
            Print(iDatei, liLief.SubItems(1).Text & Space(iStrLng))
            iStrLng = 10 - Len(liLief.SubItems(2).Text)
            If iStrLng < 1 Then iStrLng = 1
            Print(iDatei, liLief.SubItems(2).Text & Space(iStrLng))
            PrintLine(iDatei, DatumJJMTToTMJJ(liLief.SubItems(3).Text))
            iZeile = iZeile + 1
            If iZeile = K_DruZeilen Then
                PrintLine(iDatei, Chr(K_FF))
                iZeile = 0
            End If
        Next
        FileClose(iDatei)
        WriteBatterieFile = True
        Exit Function
WriteBatterieFileFehler:
        MsgBox(tFbAnlD & vbLf & FileName, MsgBoxStyle.Critical, "Batteriewechselliste erstellen")
        Exit Function
        Resume Next
WriteBatterieFileFehlerFile:
        MsgBox(tFbSD & vbLf & FileName, MsgBoxStyle.Critical, "Batteriewechselliste erstellen")
        FileClose(iDatei)
        Exit Function
        Resume Next
    End Function

    ''' <summary>
    ''' Called from the constructor after InitializeComponent; the form's DoubleBuffered value comes
    ''' from MyHelper.InitThisForm.
    ''' </summary>
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    End Sub
End Class
