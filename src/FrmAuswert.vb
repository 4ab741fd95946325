' This form lists the files in the data folder, works out a device type for each from its first
' text field, and registers each one in an index held by one of two native libraries. Selecting an
' entry shows its index text and raw contents. The evaluate, Excel and delete buttons act on
' ClickItem. For the first two, each click refills the shared Auftrag record with the source path,
' runs IndexToAuftrag, sets a target, and sends types 2 and 3 to MoTeAswDll and lower types to
' MoTeDll. Results come back in Auftrag.Fehler and FehlerText. _gerCfg is assigned only in
' InitControls, which therefore has to run before Load and GetKanNr.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic

Partial Public Class FrmAuswert
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The entry that the buttons act on. Load, selection changes and checkbox changes set it, and
	''' a deletion clears it.
	''' </summary>
	Dim ClickItem As ListViewItem 'ClickedItem Type ListViewBeta1.ListItem
	''' <summary>
	''' Value of VB.Timer (seconds since midnight) at the last item click, used as the start of the
	''' double-click window.
	''' </summary>
	Dim ClickTime As Double
	Dim lvwColSorter As ListViewColumnSort
	''' <summary>
	''' Device configuration. Load uses it to classify files, and GetKanNr uses it to map channel
	''' names to numbers.
	''' </summary>
	Dim _gerCfg As Mote.GerCFG

    ''' <summary>
    ''' Wraps Einst.VDaten, so assigning it changes the folder that Load, the buttons and the delete
    ''' action use.
    ''' </summary>
    Public Property FDataPath As String
        Get
            Return ModEinst.Einst.VDaten
        End Get
        Set(ByVal value As String)
            ModEinst.Einst.VDaten = value
        End Set
    End Property

    Private Sub BefAuswerten_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefAuswerten.Click
        '----------------------------------------------------
        '- Auftrag erstellen und an die Auswertung übergeben
        '----------------------------------------------------

        ' Verzeichnisse prüfen !!!
        If TelegramFehlend() Then Exit Sub
        ' Empty lists are caught by TelegramFehlend, but an empty selection still arrives here as
        ' Nothing or as an item without text.
        If ClickItem Is Nothing Then Exit Sub
        If ClickItem.Text = "" Then Exit Sub

        ' Dateiname intern speichern
        Auftrag.Initialize()
        Auftrag.Quelle = Path.Combine(Einst.VDaten, ClickItem.Text)
        ' Each string in Auftrag has a length field that is set beside it. Here it is the trimmed
        ' length of the combined path.
        Auftrag.LenQuelle = Len(Trim(Auftrag.Quelle.ToString))

        ' Dateityp, Gerätetyp ... ermitteln
        If IndexToAuftrag() = False Then Exit Sub

        ' Auftrag konkretisieren (Logdatei festsetzen...)
        Dim Ziel As Object
        ' Output goes to the folder found by replacing every "MoTe_Auswertung" in the config path
        ' with "MoTe", for example "C:\X\MoTe_Auswertung" becomes "C:\X\MoTe".
        Dim MoTePath As String = IniFileUtils.GetConfigFilePath()
        MoTePath = MoTePath.Replace("MoTe_Auswertung", "MoTe")

        Ziel = Path.Combine(MoTePath, "MOTE_AUW.TXT")
        ' Deleting the old output first means FrmAnzeigeS, which opens Anzeige.DateiName, cannot
        ' show a result left over from an earlier run.
        If File.Exists(Ziel) Then File.Delete(Ziel)
        Auftrag.LenZiel = Len(Ziel)
        Auftrag.Ziel = Ziel

        Anzeige.DateiName = Ziel
        Anzeige.EndPos = False

        ' Versorgername 
        Dim Versorger As String
        ' The licence holder's firm name, right-trimmed, is passed to the evaluation as the
        ' utility name.
        Versorger = RTrim(Liz.Firma)
        Auftrag.LenVersorger = Len(Versorger)
        Auftrag.Versorger = Versorger

        ' Auftragstyp übergeben
        If OptMonat.Checked Then
            Anzeige.Text = "Monatsauswertung"
            ' Types above 3 have no evaluation. Types 2 and 3 go to MoTeAswDll, and lower types go
            ' to MoTeDll together with the selected channel.
            If Auftrag.GerTypNr > 3 Then
                MessageBox.Show("Für diese Datei ist keine Monatsauswertung möglich!", "Monatsauswertung", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Auftrag.GerTypNr >= 2 Then
                ' DCF Monatsauswertung
                MoTeAswDll.AswMonat(Auftrag)
            Else
                ' K8: die Kanlnummer aus dem Button selected übergeben
                Auftrag.KanalIndexAuswertung = VB6.GetItemData(cboKanal, cboKanal.SelectedIndex)
                ' GetKanNr returns 0 when the combo text matches none of channels 1 to 7.
                Auftrag.KanNr = GetKanNr(Auftrag.GerTypNr, cboKanal.Text)
                ' K8 Monatsauswertung
                MoTeDll.AuswertungMonat(Auftrag)
            End If
        ElseIf OptLast.Checked Then
            Anzeige.Text = "Lastprofilauswertung"
            If Auftrag.GerTypNr > 3 Then
                MessageBox.Show("Für diese Datei ist keine Lastprofilauswertung möglich!", "Lastprofilauswertung", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Auftrag.GerTypNr >= 2 Then
                ' DCF Lastprofilauswertung
                MoTeAswDll.AswLast(Auftrag)
            Else
                ' K8: die Kanlnummer aus dem Button selected übergeben
                Auftrag.KanalIndexAuswertung = VB6.GetItemData(cboKanal, cboKanal.SelectedIndex)
                Auftrag.KanNr = GetKanNr(Auftrag.GerTypNr, cboKanal.Text)
                ' K8 Lastprofilauswertung
                MoTeDll.AswLast(Auftrag)
            End If
        Else
            ' If neither the monthly nor the load-profile option is checked, the raw telegram is
            ' evaluated.
            Anzeige.Text = "Rohtelegramm"
            AuswertungRoh(Auftrag)
        End If

        If Auftrag.Fehler <> 0 Then
            ' Versorger is reused here to hold the error text, cut to LenFehlerText characters.
            Versorger = VB.Left(Auftrag.FehlerText, Auftrag.LenFehlerText)
            MessageBox.Show(Versorger, "Auswertefehler", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The display form opens only on success and reads the file written to Ziel.
            Dim Form As New FrmAnzeigeS
            Form.Show()
        End If
    End Sub

    Private Sub BefExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefExcel.Click
        '-------------------------------------------------------
        '- Auftrag erstellen und an die Excelkonvertierung übergeben
        '-------------------------------------------------------

        ' Verzeichnisse prüfen !!!
        If TelegramFehlend() Then Exit Sub
        If ClickItem Is Nothing Then Exit Sub
        If ClickItem.Text = "" Then Exit Sub

        ' Dateiname intern speichern
        Auftrag.Initialize()
        Auftrag.Quelle = Path.Combine(Einst.VDaten, ClickItem.Text)
        Auftrag.LenQuelle = Len(Trim(Auftrag.Quelle.ToString))

        ' Dateityp, Gerätetyp ... ermitteln
        If IndexToAuftrag() = False Then Exit Sub

        ' Auftrag konkretisieren (Logdatei festsetzen...)
        Dim Ziel As String
        ' The bare export file name gets the export folder as a prefix when one is set.
        ' GetFullPath then resolves a relative name against the current directory, for example
        ' "D:\Exp" and "a.xls" give "D:\Exp\a.xls".
        Ziel = ExportDName()
        Auftrag.Ziel = Ziel
        If Einst.VExport IsNot Nothing Then
            Auftrag.Ziel = Einst.VExport + "\" + Ziel
        End If
        Auftrag.Ziel = System.IO.Path.GetFullPath(Auftrag.Ziel)
        Auftrag.LenZiel = Len(Trim(Auftrag.Ziel))

        ' Sicherheitsabfrage wg Überschreiben
        If FileExist(VB.Left(Auftrag.Ziel, Auftrag.LenZiel)) Then
            ' Ziel still holds only the file name here, so the prompt shows the name and not the
            ' full path.
            If MessageBox.Show("Export-Datei " + Ziel + " ist bereits vorhanden," + vbLf + "Überschreiben ?", "Konvertierung", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The type check comes after the overwrite prompt, so a confirmed overwrite can still be
        ' refused here.
        If Auftrag.GerTypNr > 3 Then
            MessageBox.Show("Für diese Datei ist keine Konvertierung möglich!", "Konvertierung", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Auftrag.GerTypNr >= 2 Then
            ' DCF Datenkonvertierung
            MoTeAswDll.AswExcel(Auftrag)
        Else
            ' K8: die Kanlnummer aus dem Button selected übergeben
            Auftrag.KanalIndexAuswertung = VB6.GetItemData(cboKanal, cboKanal.SelectedIndex)
            Auftrag.KanNr = GetKanNr(Auftrag.GerTypNr, cboKanal.Text)
            ' K8 Datenkonvertierung
            MoTeDll.AuswertungExcel(Auftrag)
        End If

        If Auftrag.Fehler <> 0 Then
            ' Ziel is overwritten with the error text, so the success branch below is the only one
            ' where it still holds the file name.
            Ziel = VB.Left(Auftrag.FehlerText, Auftrag.LenFehlerText)
            MessageBox.Show(Ziel, "Exportfehler", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Success is reported only if the library actually created the file.
            If File.Exists(Auftrag.Ziel) Then
                MessageBox.Show("Datei " + Ziel + " erstellt", "Konvertierung", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    Private Sub BefLöschen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefLöschen.Click

        '--------------------------------------------------------------------------
        '--- letztes Array (Datei und Inhalt aus dem Verzeichnis löschen
        '--------------------------------------------------------------------------

        ' Verzeichnisse prüfen !!!
        If TelegramFehlend() Then Exit Sub
        If ClickItem Is Nothing Then Exit Sub

        If MessageBox.Show("Markiertes Telegramm löschen?", "Löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        ' The row to remove is the first selected row, which is found separately from ClickItem.
        ' -1 means nothing is selected.
        Dim markierterIndex As Integer = GetMarkedIndex()
        If markierterIndex = -1 Then Exit Sub

        ' Kill raises an error if the file cannot be deleted, so the list and the text panes stay
        ' unchanged in that case.
        Kill(Einst.VDaten + "\" + ClickItem.Text)

        TInfo.Text = ""
        TTel.Text = ""
        lvFileList.Items.RemoveAt(markierterIndex)

        ' Selecting row 0 afterwards raises ItemSelectionChanged, whose handler (attached at the
        ' end of Load) sets ClickItem again and refills the panes.
        ClickItem = Nothing
        ' Str puts a leading space before positive counts.
        LabAnzahl.Text = Str(lvFileList.Items.Count)

        If lvFileList.Items.Count > 0 Then
            lvFileList.Items(0).Selected = True
        End If
    End Sub
    Private Sub BefSchließen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefSchließen.Click
        Me.Close()
    End Sub

    Private Sub BefBatterie_Click(eventSender As Object, eventArgs As EventArgs) Handles BefBatterie.Click
        ' The global ListeArt tells FrmListe which list to build. It must be set before the form
        ' is created.
        ListeArt = kListeArtBatterie
        Dim Form As New FrmListe
        Form.Show()
    End Sub

    Private Sub BefFehler_Click(eventSender As Object, eventArgs As EventArgs) Handles BefFehler.Click
        ListeArt = kListeArtFehler
        Dim Form As New FrmListe
        Form.Show()
    End Sub

    Private Sub FrmAuswert_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '--------------------------------------------------------------------------
        'Index lesen und Telegramm-Verzeichnis in Telegramm laden
        'Infofelder aufbauen
        'Daten:SU2_Iiiil_Datum_Countbyte
        '--------------------------------------------------------------------------

        Dim Datei As String = ""

        ' Und wenn der Index fehlt ???
        ' entsteht bei löschen des MoTe_Verz

        ' Listview initialisieren
        lvFileList.Items.Clear()

        lvwColSorter = New ListViewColumnSort()
        ' Dem ListView den eigenen Sortierer zuweisen.
        lvFileList.ListViewItemSorter = lvwColSorter
        ClickItem = Nothing 'Item löschen
        Try
            ' In Telegramm: Das Verzeichnis auslesen, pro Element:

            Dim Dat As String = ""
            Dim Grö As Short
            Dim GerTyp As Short
            Dim Ind As ModAuswert_AuftragTyp.AuftragTyp
            Dim Nr As Short
            Dim Item As ListViewItem
            Ind = New ModAuswert_AuftragTyp.AuftragTyp
            Ind.Initialize()
            ' IndexNew starts a new index. Every file found below is then added to either
            ' MoTeAswDll's index or MoTeDll's index.
            MoTeDll.IndexNew(Ind)

            ' Only the top level of the data folder is read, with no filter on extension.
            For Each dateiname As String In Directory.GetFiles(Einst.VDaten, "*.*")

                If Not String.IsNullOrEmpty(dateiname) Then

                    Ind.Initialize()
                    Ind.Quelle = dateiname
                    ' Unlike the trimmed length used by the buttons, the index length here is the
                    ' path length plus one.
                    Ind.LenQuelle = dateiname.Length + 1

                    ' auslesen des Gerätetyps über Inhalt
                    Nr = FreeFile()
                    ' Input reads the next field delimited by a comma or a line break. An empty
                    ' file yields three spaces, so it is never treated as an empty field.
                    FileOpen(Nr, Ind.Quelle.ToString, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
                    If EOF(Nr) = False Then
                        Input(Nr, Datei) '
                    Else
                        Datei = "   "
                    End If
                    ' If the first field contains "/?", the second field is used to identify the
                    ' device instead.
                    If InStr(Datei, "/?", CompareMethod.Binary) <> 0 Then
                        If EOF(Nr) = False Then
                            Input(Nr, Datei) '
                        Else
                            Datei = "   "
                        End If
                    End If
                    FileClose(Nr)

                    ' The default is type 2 with no name. "SU2" keeps type 2. "K85" or an empty
                    ' field gives type 0, "TTG". Anything else is looked up in _gerCfg, and an
                    ' unknown line keeps the default.
                    Ind.GerTypNr = 2  'Standard
                    Ind.GerName = ""  'Sonderfall K8
                    If InStr(Datei, "SU2", CompareMethod.Binary) <> 0 Then
                        Ind.GerName = "SU2"
                    ElseIf (InStr(Datei, "K85", CompareMethod.Binary) Or Datei = "") <> 0 Then
                        Ind.GerTypNr = 0
                        Ind.GerName = "TTG"
                    Else
                        GerTyp = _gerCfg.GerNamenZeileToIndex(Datei)
                        If GerTyp <> -1 Then
                            Ind.GerTypNr = _gerCfg.EGer(GerTyp).TypNr
                            Ind.GerName = _gerCfg.EGer(GerTyp).Name  'Testausgabe
                        End If
                    End If

                    ' Type 0 or 1 files go to MoTeDll's index and are registered for channel 1.
                    If Ind.GerTypNr >= 2 Then
                        MoTeAswDll.IndexAdd(Ind)
                    Else
                        'K8 mit Kanalnummer 1
                        Ind.KanalIndexAuswertung = 1
                        MoTeDll.IndexAdd(Ind)
                    End If

                    ' Index in FListe mit lvFileList.Items.Add FSchreiben
                    Item = lvFileList.Items.Add(System.IO.Path.GetFileName(dateiname))
                    Dat = System.IO.Path.GetExtension(dateiname)
                    Nr = 1
                    ' A new item has one subitem (its own text), so Count equals Nr here and a new
                    ' subitem is inserted for the extension, the date and the size.
                    If Item.SubItems.Count > Nr Then
                        Item.SubItems(Nr).Text = Dat
                    Else
                        Item.SubItems.Insert(Nr, New ListViewItem.ListViewSubItem(Nothing, Dat))
                    End If

                    Nr = Nr + 1
                    ' This date format sorts the same way as text and as time, which suits the
                    ' default descending sort on this column.
                    Dat = FileSystem.FileDateTime(Ind.Quelle.ToString()).ToString("yyyy-MM-dd  HH:mm:ss")
                    If Item.SubItems.Count > Nr Then
                        Item.SubItems(Nr).Text = Dat
                    Else
                        Item.SubItems.Insert(Nr, New ListViewItem.ListViewSubItem(Nothing, Dat))
                    End If

                    ' Dividing by 1024 gives a Double, which is rounded into the Short without
                    ' error because Option Strict is off. For example, 1536 bytes is 1.5 and
                    ' becomes 2 KB.
                    Grö = FileSystem.FileLen(Ind.Quelle.ToString) / 1024
                    Nr = Nr + 1
                    If Item.SubItems.Count > Nr Then
                        ' The size is padded so that positive values are right-aligned to six
                        ' characters. For example, 2 becomes five spaces, then "2", then " KB".
                        Item.SubItems(Nr).Text = Space(7 - Len(Str(Grö))) & Grö & " KB"
                    Else
                        Item.SubItems.Insert(Nr, New ListViewItem.ListViewSubItem(Nothing, Space(7 - Len(Str(Grö))) & Grö & " KB"))
                    End If

                End If

            Next

        Catch Ex As Exception
            ' One failing file ends the loop. Entries already added stay in the list and the
            ' index.
            MyLogging.WriteExceptionLog(Ex)

        End Try

        ' By default the list is sorted by the date column, newest first.
        lvwColSorter.SortColumn = 2                         ' Die Sortierspalte angeben.
        lvwColSorter.Order = SortOrder.Descending           ' Den Modus der Sortierung angeben.
        lvFileList.Sort()                                   ' Die Liste sortieren.
        LabAnzahl.Text = Str(lvFileList.Items.Count)        ' Anzahl der Einträge in dieser Liste

        ' The first row is selected before the selection handler is attached, so no event fires.
        ' That is why it is loaded by an explicit call.
        If TelegramFehlend() Then Exit Sub
        lvFileList.Items(0).Selected = True
        lvFileList_ItemClick(lvFileList.Items(0)) ' entspricht einem Mausclick
        AddHandler lvFileList.ItemSelectionChanged, AddressOf lvFileList_ItemSelectionChanged

    End Sub

    ''' <summary>
    ''' Clicking the current sort column reverses the order. Clicking another column sorts by that
    ''' column, ascending.
    ''' </summary>
    Private Sub lvFileList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) _
    Handles lvFileList.ColumnClick


        ' Regelt das Sortieren, wenn eine Spaltenüberschrift geklickt wird.
        If (e.Column = lvwColSorter.SortColumn) Then
            ' Wenn auf Spalte geklickt wurde...
            If (lvwColSorter.Order = SortOrder.Ascending) Then
                ' Wenn die Liste bereits in aufsteigender Reihenfolge sortiert wurde.
                ' Neue Sortierreihenfolge festlegen absteigend und sortieren.
                lvwColSorter.Order = SortOrder.Descending
            Else
                ' Wenn die Liste nicht langen in aufsteigender, sondern in 
                ' absteigender Reihenfolge sortiert ist. Neue Sortierreihenfolge 
                ' auf aufsteigend festlegen und sortieren.
                lvwColSorter.Order = SortOrder.Ascending
            End If
        Else
            ' Wenn auf eine andere Spalte geklickt nach der Spalte sortieren,
            ' Neue Sortierspalte festlegen.
            lvwColSorter.SortColumn = e.Column
            ' Neuer Sortiertyp "aufsteigend"
            lvwColSorter.Order = SortOrder.Ascending
        End If

        ' Die Liste sortieren.
        lvFileList.Sort()

    End Sub

    ''' <summary>
    ''' ClickItem must not be Nothing here. The same Auftrag source path that the buttons use is
    ''' prepared first, and IndexToText(Me) then supplies the info text.
    ''' </summary>
    Private Sub FList_Click()
        '--------------------------------------------------------------------------
        '--- ListElement anzeigen
        '--------------------------------------------------------------------------

        ' Dateiname intern speichern
        Auftrag.Initialize()
        Auftrag.Quelle = Path.Combine(Einst.VDaten, ClickItem.Text)
        Auftrag.LenQuelle = Len(Trim(Auftrag.Quelle.ToString))

        TInfo.Text = IndexToText(Me)
        TTel.Text = "" ' Blanke Liste

        ' Handling
        ' Dateiname, Test-Datei, Lesen Datei, ...
        If FileExist(Auftrag.Quelle.ToString) Then
            ' The whole file is read into the telegram box in one step.
            TTel.Text = File.ReadAllText(Auftrag.Quelle.ToString)
        End If

    End Sub

    Private Sub lvFileList_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvFileList.ItemCheck
        ' Ticking a checkbox changes which entry the buttons act on, but it does not refresh the
        ' panes.
        ClickItem = lvFileList.Items(e.Index)
    End Sub
    Private Sub lvFileList_ItemClick(pItem As ListViewItem)
        ClickItem = pItem
        ClickTime = VB.Timer()
        FList_Click()
    End Sub
    Private Sub lvFileList_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs)
        ' Deselection events are ignored, so only newly selected items are loaded.
        If e.IsSelected Then lvFileList_ItemClick(e.Item)
    End Sub

    Private Sub lvFileList_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvFileList.DoubleClick
        ' A double-click counts only if it comes within 0.5 s of the last item click. For example,
        ' a click at 100.2 followed by a double-click at 100.9 gives 100.7 < 100.9, so nothing
        ' happens.
        If ClickTime + 0.5 < VB.Timer() Then Exit Sub
        If ClickItem Is Nothing Then Exit Sub
        BefAuswerten_Click(BefAuswerten, New System.EventArgs())
    End Sub

    Private Function GetMarkedIndex() As Integer
        For i As Integer = 0 To lvFileList.Items.Count - 1
            If lvFileList.Items(i).Selected Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Returns True, after showing a message, when the list is empty. Callers then abort.
    ''' </summary>
    Public Function TelegramFehlend() As Boolean
        ' Antwort: True -> Abbruch
        If lvFileList.Items.Count > 0 Then Return False
        MessageBox.Show("Es sind keine Telegramme vorhanden!" + vbLf + "Bitte führen Sie zunächst eine Auslesung durch!", "Auswerten", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True
    End Function
    ''' <summary>
    ''' Searches channels 1 to 7 of the given device type for a channel whose name equals sKanal,
    ''' and returns that channel number or 0. For example, a match at the third channel returns 3.
    ''' Neither ByRef argument is changed.
    ''' </summary>
    Public Function GetKanNr(ByRef GerTyp As Short, ByRef sKanal As String) As Short
        Dim K As Short = 1
        Do While True
            If _gerCfg.EKan(GerTyp, K).Name = sKanal Then
                Return K
            End If
            K = K + 1
            If K > 7 Then
                Return 0
            End If
        Loop
    End Function
    Private Sub InitControls()
        ' The helper's return value decides double buffering. _gerCfg is created here before Load
        ' needs it.
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterScreen
        _gerCfg = New Mote.GerCFG

        ' The data folder is appended to the caption and also shown as a tooltip on Label3.
        Text = Text + String.Format(" ({0})", FDataPath)
        ToolTip1.SetToolTip(Label3, FDataPath)
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        ' Label3 opens the data folder only if it exists.
        If Directory.Exists(FDataPath) Then
            MyHelper.OpenWithDesktop(FDataPath)
        End If
    End Sub
End Class
