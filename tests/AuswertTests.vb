''' <summary>
''' Tests the evaluation side: listing, showing and exporting stored telegrams, paged reports,
''' index-based lists, export names and the reading of time strings. Telegramm builds a synthetic
''' telegram text with a start line, an STX, data lines with two K15.1 readings, a "!" line and an
''' ETX, so each test writes files without calling a device. Ordner creates a fresh temporary
''' folder, resets all settings with EinstIni and points VDaten and VExport at new subfolders; it
''' must run before any code that reads those paths, and AbrufTests.Vorbereiten builds on it. Form
''' tests run inside Gui.Lauf and check Gui.Meldungen, which they clear first because Lauf never
''' clears it.
''' </summary>
Public Class AuswertTests
    Friend Shared Function Telegramm(ByVal sGer As String, ByVal sFCode As String) As String
        Return "/ABC5" & sGer & " V1.0" & vbCrLf & Chr(2) & "F.F(" & sFCode & ")" & vbCrLf & "C.1.0(87654321)" & vbCrLf &
               "C.6.1(85%)" & vbCrLf & "C.6.2(27-06-30)" & vbCrLf & "0.9.2(26-12-15)" & vbCrLf & "0.9.1(10:20:30)" & vbCrLf &
               "0.9.0(261215102030+01)" & vbCrLf & "K15.1(141226)(00123.4*m3)" & vbCrLf & "K15.1(151226)(00130.0*m3)" & vbCrLf &
               "!" & vbCrLf & Chr(3) & "A"
    End Function

    Friend Shared Function Ordner() As String
        Dim s As String = Path.Combine(Path.GetTempPath(), "MoTeDaten_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(s)
        ModEinst.EinstIni()
        Einst.VDaten = Path.Combine(s, "Telegram")
        Einst.VExport = Path.Combine(s, "Export")
        Einst.VAktuell = s
        Directory.CreateDirectory(Einst.VDaten)
        Directory.CreateDirectory(Einst.VExport)
        Return s
    End Function

    <Fact>
    Public Sub AuswertungListetIndiziertUndExportiert()
        Ordner()
        File.WriteAllText(Path.Combine(Einst.VDaten, "TELEGRAM.001"), Telegramm("VC2", "0000"))
        File.WriteAllText(Path.Combine(Einst.VDaten, "SU2TEL.002"), Telegramm("SU2", "0000"))
        File.SetLastWriteTime(Path.Combine(Einst.VDaten, "SU2TEL.002"), Now.AddDays(-1))
        Gui.Meldungen.Clear()
        Gui.Lauf(Sub()
                     Dim f As New FrmAuswert()
                     f.Show()
                     Application.DoEvents()
                     Assert.Equal(" 2", f.LabAnzahl.Text)
                     Assert.Equal({"TELEGRAM.001", "SU2TEL.002"}, f.lvFileList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                     ' Das neueste Telegramm ist gewählt, seine Indexdaten stehen links
                     Assert.Contains("Gerätetyp:                VC2", f.TInfo.Text)
                     Assert.Contains("Kanal:                    DATEN", f.TInfo.Text)
                     Assert.Contains("K15.1(151226)", f.TTel.Text)
                     Einst.Namensgebung = 2
                     f.BefExcel.PerformClick()
                 End Sub)
        Assert.Contains("Datei _TELEGRAM.001 erstellt", Gui.Meldungen)
        Assert.Equal({"K15.1;141226;00123.4*m3", "K15.1;151226;00130.0*m3"}, File.ReadAllLines(Path.Combine(Einst.VExport, "_TELEGRAM.001")))
        ModAuswert.Auftrag.Initialize()
        ModAuswert.Auftrag.Quelle = Path.Combine(Einst.VDaten, "SU2TEL.002")
        Assert.True(ModAuswert.IndexToAuftrag())
        Assert.Equal("SU2", ModAuswert.Auftrag.GerName)
        Assert.Equal(CShort(eGert.SU2), ModAuswert.Auftrag.GerTypNr)
        Assert.Equal("K15.1", ModAuswert.Auftrag.KanDatenNr)
    End Sub

    <Fact>
    Public Sub AuswertenZeigtBerichtSeitenweise()
        Ordner()
        Dim sTel As String = Telegramm("VC2", "0000").Replace("C.6.1(85%)", "C.6.1(85%,""voll"")")
        For i As Integer = 1 To 120
            sTel = sTel.Replace("!" & vbCrLf, "K16.2(" & (New Date(2026, 1, 1)).AddDays(i).ToString("ddMMyy") & ")(" & i & ")" & vbCrLf & "!" & vbCrLf)
        Next
        File.WriteAllText(Path.Combine(Einst.VDaten, "TELEGRAM.001"), sTel)
        Dim seiten As New List(Of String)
        Gui.Lauf(Sub()
                     Dim f As New FrmAuswert()
                     f.Show()
                     f.OptRoh.Checked = True
                     f.BefAuswerten.PerformClick()
                     f.OptMonat.Checked = True
                     f.BefAuswerten.PerformClick()
                     For Each a As FrmAnzeigeS In Application.OpenForms.OfType(Of FrmAnzeigeS)()
                         seiten.Add(a.Text & "|" & a.ASeite.Text & "|" & a.AText.Text)
                     Next
                 End Sub)
        Assert.Equal(2, seiten.Count)
        Assert.StartsWith("Rohtelegramm|Seite 1 von 3|/ABC5VC2 V1.0", seiten(0))
        Assert.Contains("C.6.1(85%,""voll"")" & vbCrLf, seiten(0))
        Assert.StartsWith("Monatsauswertung|Seite 1 von 1|", seiten(1))
        Assert.Contains("01.2026    30 Tage   Summe      465.000", seiten(1))
    End Sub

    <Fact>
    Public Sub NeuerNameOhneIndexsatzNimmtKeinenFremden()
        Ordner()
        File.WriteAllLines(ModAuswert.K_IndexFile, {"<index>", "<telegramm datei=""andere"">", "<kanal>DATEN</kanal>", "<geraetename>4711</geraetename>", "</telegramm>"})
        ModAuswert.Auftrag.Initialize()
        ModAuswert.Auftrag.Quelle = Path.Combine(Einst.VDaten, "TELEGRAM_x.TMP")
        File.WriteAllText(ModAuswert.Auftrag.Quelle, Telegramm("VC2", "0000"))
        ModAuswert.IndexToChemnitz(1, "E", 2)
        Assert.DoesNotContain("4711", ModAuswert.Auftrag.Quelle)
    End Sub

    <Fact>
    Public Sub DruckfehlerWirdGemeldetUndDieSeitenBleiben()
        Dim sDatei As String = Path.Combine(Ordner(), "BERICHT.TXT")
        File.WriteAllText(sDatei, "Bericht" & vbCrLf)
        Gui.Meldungen.Clear()
        Dim sSeite As String = ""
        Gui.Lauf(Sub()
                     ModAnzeige.Anzeige.DateiName = sDatei
                     Dim f As New FrmAnzeigeS()
                     f.Show()
                     ' Dieser Rechner hat keinen Drucker: OK im Druckdialog schlägt fehl
                     Gui.BeiFormular = Sub(d)
                                           Dim drucken As Button = MyHelper.FindAllControls(New List(Of Control), d).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK")
                                           If drucken IsNot Nothing Then drucken.PerformClick()
                                       End Sub
                     f.BefDrucken.PerformClick()
                     Assert.True(f.Visible)
                     ' die Seite lässt sich weiter aufschlagen
                     GetType(FrmAnzeigeS).GetMethod("AScroll_Change", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {1})
                     sSeite = f.AText.Text
                 End Sub)
        Assert.Contains("No printers are installed.", Gui.Meldungen)
        Assert.Equal("Bericht" & vbCrLf, sSeite)
    End Sub

    <Fact>
    Public Sub LeererOrdnerMeldetKeineTelegramme()
        Ordner()
        Gui.Meldungen.Clear()
        Gui.Lauf(Sub() Call New FrmAuswert().Show())
        Assert.Contains("Es sind keine Telegramme vorhanden!" & vbLf & "Bitte führen Sie zunächst eine Auslesung durch!", Gui.Meldungen)
    End Sub

    <Fact>
    Public Sub ExportDNameNachNamensgebung()
        Ordner()
        ModAuswert.Auftrag.Quelle = Path.Combine(Einst.VDaten, "12345678D.6CF")
        Einst.Namensgebung = 2
        Assert.Equal("_12345678D.6CF", ModAuswert.ExportDName())
        Einst.Namensgebung = 1
        Assert.Equal("_2345678D.6CF", ModAuswert.ExportDName())
    End Sub

    <Fact>
    Public Sub LesbareUtcZeitMitZone()
        Assert.Equal(New Date(2026, 12, 16) & " 01:20:30 MESZ", ModAuswert.GetLesbarDtUhrZz("261215232030+02"))
        Assert.Equal(New Date(2026, 12, 15) & " 10:20:30 +05h", ModAuswert.GetLesbarDtUhrZz("261215052030+05"))
        Assert.Equal("kaputt", ModAuswert.GetLesbarDtUhrZz("kaputt"))
    End Sub

    <Fact>
    Public Sub KanalListeWirdZerlegt()
        Dim s As String = "DATEN;ELOG"
        Assert.Equal("DATEN", ModAuswert.GetNextKanal(s))
        Assert.Equal("ELOG", s)
        Gui.Lauf(Sub()
                     Ordner()
                     Dim f As New FrmAuswert()
                     f.Show()
                     ModAuswert.FillCboKanal(f, "DATEN;ELOG")
                     Assert.Equal(2, f.cboKanal.Items.Count)
                     Assert.Equal(2, Microsoft.VisualBasic.Compatibility.VB6.GetItemData(f.cboKanal, 1))
                     Assert.True(f.frameKanal.Visible)
                     ModAuswert.FillCboKanal(f, "DATEN")
                     Assert.False(f.frameKanal.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ListenAusDemIndex()
        Dim s As String = Ordner()
        File.WriteAllLines(ModAuswert.K_IndexFile, {
            "<index>",
            "<telegramm datei=""a"">", "<geraetename>4711</geraetename>", "<geraetetyp>VC3</geraetetyp>",
            "<datum>26-12-01</datum>", "<zeit>08:00:00</zeit>", "<fcode>8205</fcode>", "<battkap>85%</battkap>", "<battx>27-06-30</battx>", "</telegramm>",
            "<telegramm datei=""b"">", "<geraetename>4711</geraetename>", "<geraetetyp>VC3</geraetetyp>",
            "<datum>26-12-10</datum>", "<zeit>08:00:00</zeit>", "<fcode>0000</fcode>", "<battkap>80%</battkap>", "<battx>27-05-31</battx>", "</telegramm>"})
        Gui.Lauf(Sub()
                     ModAuswert.ListeArt = ModAuswert.kListeArtFehler
                     Dim f As New FrmListe()
                     f.Show()
                     Application.DoEvents()
                     Assert.Equal(1, f.lvListe.Items.Count)
                     ' Das oberste Bit gehört zu keinem der Texte
                     Assert.Equal("V2-Ausfall, P-Sensor, P < Pmin, (siehe Meldebuch)", f.lvListe.Items(0).SubItems(3).Text)
                     ModAuswert.ListeArt = ModAuswert.kListeArtBatterie
                     f = New FrmListe()
                     f.Show()
                     Application.DoEvents()
                     ' Die neuere Auslesung ersetzt die Batteriewerte desselben Geräts
                     Assert.Equal(1, f.lvListe.Items.Count)
                     Assert.Equal({"4711", "VC3", "80%", "2027-05-31", "2026-12-10  08:00:00"}, f.lvListe.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(i) i.Text))
                 End Sub)
        Assert.Contains("Batteriewechselliste", File.ReadAllText(Path.Combine(s, "Battwechsel.txt")))
    End Sub
End Class
