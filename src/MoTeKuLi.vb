Namespace MoteKundenListe

    ''' <summary>
    ''' Sort column and order of the customer list, as kept in MoTe.ini.
    ''' </summary>
    Public Structure KuLiSortTyp
        Dim Spalte As Integer
        Dim Reihenfolge As SortOrder
    End Structure

    ''' <summary>
    ''' The ListView side of the customer table ModKunden.KunTab: fills, filters, sorts, marks and
    ''' prints it. Each row carries its KundenTyp in Tag.
    ''' </summary>
    Public Class MoTeKuLi
        ''' <summary>
        ''' MoTe.ini section, read by LeseSortierung and written by SetKuLiSortSettings.
        ''' </summary>
        Private Const C_SortSection As String = "Kundenliste"
        Private ReadOnly _lv As ListView
        Private ReadOnly _lblAnzahl As Label
        Private ReadOnly _sGerFilter As String
        ''' <summary>
        ''' One sorter stays attached to the ListView. Column clicks change its column and order,
        ''' and each Sort uses it.
        ''' </summary>
        Private ReadOnly _sorter As New ListViewColumnSort
        Private _sFilter As String = ""

        ''' <summary>
        ''' DoppelKlick checks F_DblClick_MarkItem first, so with both flags True a double-click
        ''' only marks.
        ''' </summary>
        Public F_DblClick_Edit As Boolean
        Public F_DblClick_MarkItem As Boolean

        Public Sub New(ByVal lv As ListView, ByVal sKunPath As String, ByVal sGerFilter As String, ByVal lblAnzahl As Label, ByVal iLizAnzahl As Short)
            _lv = lv
            _lblAnzahl = lblAnzahl
            _sGerFilter = If(sGerFilter, "")
            ' Columns are added only to a ListView that has none, so designer columns are kept.
            ' "M" and "ID" get width 30 and the rest get 100.
            If _lv.Columns.Count = 0 Then
                ' This order must match the texte array in UpdateListView, which fills the columns
                ' by position.
                For Each sSpalte As String In {"M", "Kennung", "Kundenname", "M.Ini.", "Telefonnummer", "Anschluss", "Gerät", "Kanal", "ID"}
                    _lv.Columns.Add(sSpalte, If(sSpalte.Length < 3, 30, 100))
                Next
            End If
            _lv.View = View.Details
            _lv.CheckBoxes = False
            _lv.FullRowSelect = True
            ' Single selection, because GetSelectedItem reads only SelectedItems(0).
            _lv.MultiSelect = False
            Dim sort As KuLiSortTyp = LeseSortierung()
            _sorter.SortColumn = sort.Spalte
            _sorter.Order = sort.Reihenfolge
            ' The sorter is attached before the first fill, so UpdateListView(True) sorts by the
            ' stored column at once.
            _lv.ListViewItemSorter = _sorter
            AddHandler _lv.ColumnClick, AddressOf SpalteGeklickt
            AddHandler _lv.DoubleClick, AddressOf DoppelKlick
            UpdateListView(True)
        End Sub

        ''' <summary>
        ''' With b True: the selected row's customer becomes ModKunden.Kunde (Nothing without a
        ''' selection). With b False: a new, empty Kunde for a new entry.
        ''' </summary>
        Public Function GetSelectedItem(ByVal b As Boolean) As ListViewItem
            If Not b Then
                KundeIni()
                Return Nothing
            End If
            If _lv.SelectedItems.Count = 0 Then
                Kunde = Nothing
                KunSel = -1
                Return Nothing
            End If
            Dim item As ListViewItem = _lv.SelectedItems(0)
            Kunde = CType(item.Tag, KundenTyp)
            ' KundenTyp does not override Equals, so IndexOf finds the very object held in Tag.
            KunSel = CShort(KunTab.IndexOf(Kunde))
            Return item
        End Function

        ''' <summary>
        ''' A new customer (bKunNeu) is appended to the table; an edited one is already in it.
        ''' </summary>
        Public Sub KundenAdd(ByVal k As KundenTyp)
            ' Contains compares references, so an edited customer already in the table is not
            ' added twice.
            If bKunNeu AndAlso Not KunTab.Contains(k) Then KunTab.Add(k)
            KunTabIstGeändert = True
            UpdateListView(True)
        End Sub

        Public Sub DeleteKunde(ByVal item As ListViewItem, ByVal k As KundenTyp)
            KunTab.Remove(k)
            ' UpdateListView would also drop this row, since its customer has left KunTab. Without
            ' re-sorting, the other rows keep their order.
            If item IsNot Nothing Then _lv.Items.Remove(item)
            Kunde = Nothing
            KunSel = -1
            KunTabIstGeändert = True
            UpdateListView(False)
        End Sub

        Public Sub MarkAllItems(ByVal bMark As Boolean)
            For Each k As KundenTyp In KunTab
                ' k refers to the table entry itself, so the mark is set on the stored customer.
                k.Mark = bMark
            Next
            KunTabIstGeändert = True
            UpdateListView(False)
        End Sub

        ''' <summary>
        ''' Shows only customers whose ID, name or phone number contains the text.
        ''' </summary>
        Public Sub FilterItems(ByVal sText As String)
            _sFilter = If(sText, "")
            UpdateListView(True)
        End Sub

        ''' <summary>
        ''' Brings the rows in line with the table: rows of removed customers go, existing rows are
        ''' refreshed, missing ones added. With bSortieren the list is sorted again.
        ''' </summary>
        Public Sub UpdateListView(ByVal bSortieren As Boolean)
            _lv.BeginUpdate()
            Dim zeilen As New Dictionary(Of KundenTyp, ListViewItem)
            ' ToList takes a copy because rows are removed while looping. Removing from the live
            ' collection inside For Each would break the enumeration.
            For Each item As ListViewItem In _lv.Items.Cast(Of ListViewItem).ToList()
                Dim k As KundenTyp = TryCast(item.Tag, KundenTyp)
                ' A row goes if its Tag holds no KundenTyp, if its customer has left the table or
                ' is filtered out, or if it is a second row for a customer already seen.
                If k Is Nothing OrElse Not KunTab.Contains(k) OrElse Not Sichtbar(k) OrElse zeilen.ContainsKey(k) Then
                    _lv.Items.Remove(item)
                Else
                    zeilen(k) = item
                End If
            Next
            For i As Integer = 0 To KunTab.Count - 1
                Dim k As KundenTyp = KunTab(i)
                If Not Sichtbar(k) Then Continue For
                Dim item As ListViewItem = Nothing
                If Not zeilen.TryGetValue(k, item) Then
                    item = New ListViewItem With {.Tag = k}
                    ' Eight sub-items plus the item's own text make the nine columns.
                    For s As Integer = 1 To 8
                        item.SubItems.Add("")
                    Next
                    _lv.Items.Add(item)
                End If
                Dim sKan As String = ""
                ' The channel column lists the set channels as digits, e.g. Kan(0), Kan(2) and
                ' Kan(5) set give "025".
                For j As Integer = 0 To 5
                    If k.Kan(j) Then sKan &= j.ToString()
                Next
                Dim texte() As String = {If(k.Mark, "x", ""), k.Kenn, k.Name, k.MIni.ToString(), k.TelNr,
                                         If(k.Sr >= 0 And k.Sr < SrAnschlTab.Length, SrAnschlTab(k.Sr), ""), RTrim(k.Ger), sKan, (i + 1).ToString()}
                For s As Integer = 0 To 8
                    item.SubItems(s).Text = texte(s)
                Next
            Next
            If bSortieren Then _lv.Sort()
            _lv.EndUpdate()
            ' The count covers visible rows only, so a filter lowers it.
            If _lblAnzahl IsNot Nothing Then _lblAnzahl.Text = _lv.Items.Count.ToString()
        End Sub

        ''' <summary>
        ''' Prints the list through the program's text printing.
        ''' </summary>
        Public Sub PrintKuLi()
            ' Rows are printed as shown, in their current order and filter, through a text file in
            ' the data folder.
            Dim sDatei As String = System.IO.Path.Combine(IniFileUtils.GetConfigFilePath(), "Kundenliste.txt")
            Dim iDatei As Short
            ' When the file cannot be opened, nothing is printed.
            If Not DateiTWOpen(sDatei, iDatei) Then Exit Sub
            PrintLine(iDatei, "Kundenliste   " & KunUsedDateiName & "   " & Now)
            PrintLine(iDatei)
            For Each item As ListViewItem In _lv.Items
                PrintLine(iDatei, String.Join("  ", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
            Next
            FileClose(iDatei)
            ModAnzeige.DruckeTextDatei(sDatei)
        End Sub

        ''' <summary>
        ''' The current sort column and order, as they are to be kept in MoTe.ini.
        ''' </summary>
        Public Function GetIniSettingSort() As KuLiSortTyp
            ' Only reports the sorter's state; passing it to SetKuLiSortSettings keeps it in
            ' MoTe.ini.
            Return New KuLiSortTyp With {.Spalte = _sorter.SortColumn, .Reihenfolge = _sorter.Order}
        End Function

        Public Sub SetKuLiSortSettings(ByVal sort As KuLiSortTyp)
            Dim sIni As String = IniFileUtils.GetIniFileName("")
            IniFileUtils.WriteConfigString(sIni, C_SortSection, "SortSpalte", sort.Spalte.ToString())
            ' The order is stored as its integer value, which LeseSortierung turns back with
            ' CType.
            IniFileUtils.WriteConfigString(sIni, C_SortSection, "SortOrder", CInt(sort.Reihenfolge).ToString())
        End Sub

        Private Function LeseSortierung() As KuLiSortTyp
            Dim sIni As String = IniFileUtils.GetIniFileName("")
            ' Missing keys give column 1 ascending and are not written back. An entry that is no
            ' number makes CInt throw, inside the constructor.
            Return New KuLiSortTyp With {.Spalte = CInt(IniFileUtils.ReadConfigString(sIni, C_SortSection, "SortSpalte", "1", False)),
                                         .Reihenfolge = CType(CInt(IniFileUtils.ReadConfigString(sIni, C_SortSection, "SortOrder", CInt(SortOrder.Ascending).ToString(), False)), SortOrder)}
        End Function

        Private Function Sichtbar(ByVal k As KundenTyp) As Boolean
            ' The device filter comes first, so the text filter never shows rows of another
            ' device. Both compare without letter case.
            If _sGerFilter <> "" AndAlso Not String.Equals(RTrim(k.Ger), RTrim(_sGerFilter), StringComparison.OrdinalIgnoreCase) Then Return False
            If _sFilter = "" Then Return True
            Return k.Kenn.IndexOf(_sFilter, StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                   k.Name.IndexOf(_sFilter, StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                   k.TelNr.IndexOf(_sFilter, StringComparison.OrdinalIgnoreCase) >= 0
        End Function

        Private Sub SpalteGeklickt(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
            ' Clicking the sort column again flips the order; another column starts ascending.
            If e.Column = _sorter.SortColumn Then
                _sorter.Order = If(_sorter.Order = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
            Else
                _sorter.SortColumn = e.Column
                _sorter.Order = SortOrder.Ascending
            End If
            _lv.Sort()
        End Sub

        ''' <summary>
        ''' Double-click marks the row (F_DblClick_MarkItem) or edits it through the form's
        ''' "Editieren" button (F_DblClick_Edit).
        ''' </summary>
        Private Sub DoppelKlick(ByVal sender As Object, ByVal e As EventArgs)
            ' GetSelectedItem(True) makes the row's customer Kunde, which both branches work on.
            ' Without a selection nothing happens.
            If GetSelectedItem(True) Is Nothing Then Exit Sub
            If F_DblClick_MarkItem Then
                ' Kunde is the table entry itself, so the mark changes in KunTab.
                Kunde.Mark = Not Kunde.Mark
                KunTabIstGeändert = True
                UpdateListView(False)
            ElseIf F_DblClick_Edit Then
                ' Searches the whole form, nested controls included, and clicks each match. Each
                ' match must be a Button, or CType throws.
                For Each c As Control In _lv.FindForm().Controls.Find("BefEditieren", True)
                    CType(c, Button).PerformClick()
                Next
            End If
        End Sub
    End Class
End Namespace
