Imports MoTe.MoteKundenListe

Public Class KundenTests
    ''' <summary>
    ''' Per the assertions on S02, fields 6 and 7 of each row are MIni and Sr, and the six after
    ''' them are the channel flags.
    ''' </summary>
    Private Shared Function Ordner() As String
        Dim s As String = Path.Combine(Path.GetTempPath(), "MoTeKunden_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(s)
        File.WriteAllLines(Path.Combine(s, "KUNDEN.CSV"), {
            "S01;Nordwerk;0401234;123456;VC2;1;0;1;1;0;0;1;1;0",
            "S02;Südwerk;127.0.0.1:4711;000000;MAZ;2;3;0;1;1;0;0;0;1",
            "S03;Westwerk;0405678;000000;SU2;1;0;0;1;0;0;0;0;0"})
        Return s
    End Function

    <Fact>
    Public Sub KundenlisteAnzeigenFiltertMarkiertUndSpeichert()
        Dim sPfad As String = Ordner()
        Gui.Meldungen.Clear()
        Gui.Lauf(Sub()
                     ModKunden.KunIni(sPfad)
                     Dim f As New FrmKunden(sPfad, "", 2)
                     f.Show()
                     Application.DoEvents()
                     ' Die Lizenzzahl 2 begrenzt die Tabelle
                     Assert.Equal("2", f.LabAnzahl.Text)
                     ' The search matches "Nordwerk" in lower case, and the count follows at once.
                     f.tbSearch.Text = "nord"
                     Assert.Equal("1", f.LabAnzahl.Text)
                     f.tbSearch.Text = ""
                     f.BefMarkAll.PerformClick()
                     ' With the limit of 2 reached, adding a new entry shows the limit message
                     ' instead of a new row.
                     f.BefNeu.PerformClick()
                     ' Only the two shown rows, both marked, are written back, so the file then
                     ' holds two stations.
                     f.BefSpeichern.PerformClick()
                 End Sub)
        Assert.Contains("Anzahl Kunden ist auf 2 begrenzt", Gui.Meldungen)
        ModKunden.KunCsvLaden(Path.Combine(sPfad, "KUNDEN.CSV"), 10)
        Assert.Equal(2, ModKunden.KunTab.Count)
        Assert.True(ModKunden.KunTab.All(Function(k) k.Mark))
        Dim s2 As KundenTyp = ModKunden.KunTab(1)
        Assert.Equal({"S02", "Südwerk", "127.0.0.1:4711", "000000", "MAZ", "2", "3"}, {s2.Kenn, s2.Name, s2.TelNr, s2.Pass, s2.Ger, s2.MIni.ToString(), s2.Sr.ToString()})
        Assert.Equal({False, True, True, False, False, False}, s2.Kan)
    End Sub

    <Fact>
    Public Sub KundenlisteAuswaehlenLaedtUndZeigt()
        Dim sPfad As String = Ordner()
        Dim sListe As String = Path.Combine(sPfad, "NORD.CSV")
        ' The list is renamed so it can be loaded only by picking it in the file dialog.
        File.Move(Path.Combine(sPfad, "KUNDEN.CSV"), sListe)
        ModEinst.Liz.Anzahl = 10
        Einst.VKunden = sPfad
        Dim sTitel As String = ""
        Dim bAbbrechen As Boolean = False
        Gui.Lauf(Sub()
                     ModKunden.KunIni(sPfad)
                     Gui.BeiFormular = Sub(d)
                                           If TypeOf d Is FrmKunden Then sTitel = d.Text
                                           Dim auswahl As Control() = MyHelper.FindAllControls(New List(Of Control), d).ToArray()
                                           Dim name As ComboBox = auswahl.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                           Dim oeffnen As Button = auswahl.OfType(Of Button).FirstOrDefault(Function(b) b.Text = If(bAbbrechen, "Cancel", "Open"))
                                           ' The dialog is handled only once: when the name is
                                           ' already filled in and the test is not cancelling,
                                           ' later timer ticks leave it alone.
                                           If name Is Nothing OrElse oeffnen Is Nothing OrElse (name.Text = sListe And Not bAbbrechen) Then Exit Sub
                                           name.Text = sListe
                                           oeffnen.PerformClick()
                                       End Sub
                     Dim f As New FrmMoTe()
                     f.mnuKuLiWahl_Click(f, EventArgs.Empty)
                     ' Gives the file dialog and the FrmKunden window about half a second of
                     ' message pumping to open and load.
                     For i As Integer = 1 To 5
                         Application.DoEvents()
                         Threading.Thread.Sleep(100)
                     Next
                     Assert.Equal(sListe, ModKunden.KunUsedDateiName)
                     Assert.Equal(3, ModKunden.KunTab.Count)
                     Assert.Equal("Kundenliste   " & sListe, sTitel)
                     ' noch einmal auswählen, im Dialog Abbrechen: nichts wird geladen oder gezeigt
                     Application.OpenForms.OfType(Of FrmKunden).Single().Close()
                     sTitel = ""
                     bAbbrechen = True
                     f.mnuKuLiWahl_Click(f, EventArgs.Empty)
                     Application.DoEvents()
                 End Sub)
        ' Cancelling the second selection leaves no list file in use and an empty table.
        Assert.Equal("", ModKunden.KunUsedDateiName)
        Assert.Equal(0, ModKunden.KunTab.Count)
        Assert.Equal("", sTitel)
    End Sub

    <Fact>
    Public Sub EinzelabrufEditierenLaesstDieTabelleUnveraendert()
        Dim sPfad As String = Ordner()
        Einst.VKunden = sPfad
        ModEinst.Liz.Anzahl = 10
        Dim station As KundenTyp = Nothing
        Gui.Lauf(Sub()
                     ModKunden.KunIni(sPfad)
                     ModKunden.KunTabCsvLaden(10, sPfad)
                     Gui.BeiFormular = Sub(d)
                                           Dim e As FrmKunEdit = TryCast(d, FrmKunEdit)
                                           ' Checking for "S09" keeps later timer ticks from
                                           ' editing the dialog again after the first change.
                                           If e Is Nothing OrElse Not e.Visible OrElse e.EdKenn.Text = "S09" Then Exit Sub
                                           e.EdKenn.Text = "S09"
                                           e._EdKan_0.Checked = True
                                           e._EdKan_1.Checked = False
                                           ' BeginInvoke posts the OK click to the message queue,
                                           ' so it runs after the timer's Pruefen has returned.
                                           e.BeginInvoke(New Action(AddressOf e.BefEdOK.PerformClick))
                                       End Sub
                     Dim f As New FrmEinzel()
                     f.Show()
                     Application.DoEvents()
                     f.lvKuList.Items(0).Selected = True
                     ' The table entry is taken from the item's Tag before editing, so the asserts
                     ' below can compare it with ModKunden.Kunde.
                     station = CType(f.lvKuList.Items(0).Tag, KundenTyp)
                     f.BefEditieren.PerformClick()
                 End Sub)
        ' Die Änderung gilt dem Abruf, der Eintrag der Tabelle bleibt, wie er war.
        Assert.Equal({"S09", "True", "False"}, {ModKunden.Kunde.Kenn, ModKunden.Kunde.Kan(0).ToString(), ModKunden.Kunde.Kan(1).ToString()})
        Assert.NotEqual("S09", station.Kenn)
        Assert.True(station.Kan(1))
    End Sub

    <Fact>
    Public Sub SortierungBleibtErhalten()
        Dim sPfad As String = Ordner()
        Dim namen As New List(Of String)
        Dim liste As Func(Of Form, ListView) = Function(f) CType(f.Controls.Find("lvKuList", True)(0), ListView)
        Gui.Lauf(Sub()
                     ModKunden.KunIni(sPfad)
                     Dim f As New FrmKunden(sPfad, "", 10)
                     f.Show()
                     ' zweimal auf "Kundenname": absteigend
                     For i As Integer = 1 To 2
                         ' Column 2 holds the customer name; two clicks give descending order.
                         ' Closing and reopening the form checks that the order is kept.
                         GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(liste(f), {New ColumnClickEventArgs(2)})
                     Next
                     f.Close()
                     f = New FrmKunden(sPfad, "", 10)
                     f.Show()
                     namen.AddRange(liste(f).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
                 End Sub)
        Assert.Equal({"Westwerk", "Südwerk", "Nordwerk"}, namen)
    End Sub

    <Fact>
    Public Sub KunTabSetQuitCallsMarkedOrAll()
        ModKunden.KunIni(Ordner())
        ModKunden.KunTab.Add(New KundenTyp With {.Mark = True, .MIni = 2})
        ModKunden.KunTab.Add(New KundenTyp With {.Mark = False})
        ModKunden.KunTabSetQuit(True)
        ' A marked entry gets 102 and an unmarked one 32 when only marked entries count; with
        ' False, every entry gets 102.
        Assert.Equal({102S, 32S}, ModKunden.KunTab.Select(Function(k) k.Quit))
        ' Returns 2, the MIni of the single marked entry.
        Assert.Equal(2S, ModKunden.KunTabGet1MIni(True))
        ModKunden.KunTabSetQuit(False)
        Assert.Equal({102S, 102S}, ModKunden.KunTab.Select(Function(k) k.Quit))
    End Sub

    <Fact>
    Public Sub KatalogUndKanalzuordnung()
        Dim cfg As GerCFG = ModKunden.FGerCfg
        Assert.True(cfg.LadenOk)
        Assert.Equal(-1S, cfg.GerNameToIndex("XYZ"))
        Dim iVc2 As Short = cfg.GerNameToIndex("VC2")
        ' The name is passed in lower case with a trailing blank.
        Dim iSu2 As Short = cfg.GerNameToIndex("su2 ")
        Assert.Equal(1S, cfg.EGer(iVc2).TypNr)
        ' Typ 1: Listenkanal 4 belegt Gerätekanal 4 und 5, Listenkanal 5 die Kanäle 6 und 7
        Assert.Equal({0S, 1S, 2S, 3S, 4S, 6S}, Enumerable.Range(0, 6).Select(Function(k) ModKunden.KanNrToAbr(iVc2, CShort(k))))
        Assert.Equal({0S, 1S, 2S, 3S, 4S, 5S}, Enumerable.Range(0, 6).Select(Function(k) ModKunden.KanNrToAbr(iSu2, CShort(k))))
    End Sub

    <Fact>
    Public Sub FehlenderKatalogGibtLadenOkFalse()
        ' The catalog is read from the folder of the assembly that holds GerCFG.
        Dim sKatalog As String = Path.Combine(Path.GetDirectoryName(GetType(GerCFG).Assembly.Location), "MOTE_GER.CSV")
        File.Move(sKatalog, sKatalog & ".weg")
        Try
            Assert.False(Gui.LaufMit(Function() New GerCFG().LadenOk))
        Finally
            ' Finally restores the catalog even when the assertion fails, because other tests load
            ' it.
            File.Move(sKatalog & ".weg", sKatalog)
        End Try
    End Sub

    <Fact>
    Public Sub KunEditOkVerweigertLeereTelefonnummer()
        ModKunden.KunIni(Ordner())
        Gui.Meldungen.Clear()
        Dim sKenn As String = Nothing
        Dim ergebnis As DialogResult = Gui.LaufMit(Function()
                                                        ModKunden.bKunNeu = True
                                                        ModKunden.bKunTemp = False
                                                        Dim f As New FrmKunEdit()
                                                        f.Show()
                                                        f.Activate()
                                                        Application.DoEvents()
                                                        f.EdKenn.Text = "S09"
                                                        ' The station number is left empty, so OK must
                                                        ' refuse the entry.
                                                        f.EdGer.SelectedIndex = 1
                                                        f.BefEdOK.PerformClick()
                                                        ' Nach der Meldung ist der Dialog wieder aktiv: die Eingabe bleibt
                                                        For i As Integer = 1 To 10
                                                            Application.DoEvents()
                                                            Threading.Thread.Sleep(100)
                                                        Next
                                                        sKenn = f.EdKenn.Text
                                                        Return f.DialogResult
                                                    End Function)
        Assert.Contains("Telefonnummer fehlt", Gui.Meldungen)
        Assert.NotEqual(DialogResult.OK, ergebnis)
        Assert.Equal("S09", sKenn)
        ' Because the entry was refused, nothing was added to the table.
        Assert.Empty(ModKunden.KunTab)
    End Sub
End Class
