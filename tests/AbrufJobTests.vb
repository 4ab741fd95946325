''' <summary>
''' Die übrigen Abruf-Aufgaben, wie das Programm sie startet.
''' </summary>
Public Class AbrufJobTests
    ''' <summary>
    ''' MOTE_ABR.TXT, gelesen wie FrmAnzeige es liest.
    ''' </summary>
    Friend Shared Function ProtokollZeilen() As List(Of String)
        ' Reads with FreeFile, FileOpen and LineInput, as FrmAnzeige reads the file. LineInput
        ' drops each line ending.
        Dim zeilen As New List(Of String)
        Dim n As Integer = FreeFile()
        FileOpen(n, Path.Combine(IniFileUtils.GetConfigFilePath(), "MOTE_ABR.TXT"), OpenMode.Input)
        Do While Not EOF(n)
            zeilen.Add(LineInput(n))
        Loop
        ' FileClose frees the file number so that each later call can open the file again.
        FileClose(n)
        Return zeilen
    End Function

    Private Shared Function Protokoll() As String
        ' Puts back the CRLF after the last line, which LineInput dropped, so EndsWith checks on
        ' the closing line of asterisks plus vbCrLf can match.
        Return String.Join(vbCrLf, ProtokollZeilen()) & vbCrLf
    End Function

    ''' <summary>
    ''' Schließt FrmAbruf, sobald der Abruf fertig ist (Schließen wieder frei).
    ''' </summary>
    Private Shared Sub AbrufSchliessen(ByVal f As Form)
        Dim a As FrmAbruf = TryCast(f, FrmAbruf)
        ' A form is closed only when FAbruf is loaded and its close button is enabled again, which
        ' is how the retrieval is taken to be finished.
        If a IsNot Nothing AndAlso ModAbruf.FAbruf.IstGeladen AndAlso a.BefSchließen.Enabled Then a.Close()
    End Sub

    Private Shared Function TcpStation(ByVal geraet As Global.Geraet.Station) As KundenTyp
        ' The station was made with port 0, so the system chose a free one. Port reads it from the
        ' listener's endpoint, so TcpStation is only called after Starten.
        Dim k As New KundenTyp With {.Kenn = "S07", .TelNr = "127.0.0.1:" & geraet.Port, .Ger = "VC2", .Mark = True}
        ' Only channel 1 is marked. The trace check below expects its request "/?P000000K1".
        k.Kan(1) = True
        ModKunden.KunTab.Add(k)
        ' The station is saved before ModKunden.KunIni(s) runs in the tests that call this.
        ModKunden.KunCsvSpeichern()
        Return k
    End Function

    <Fact>
    Public Sub DirektAuslesenOhneSchnittstelleMeldetFehler()
        AuswertTests.Ordner()
        ' Port 1 reads [Schnittstellen] COM1 in MoTe.ini (see MySerialCom.OpenPort). A device path
        ' that does not exist makes Open fail on every platform.
        IniFileUtils.WriteConfigString(IniFileUtils.GetIniFileName(""), "Schnittstellen", "COM1", "/dev/MoTeKeinPort")
        Einst.DPort = 1
        ModAbruf.FAbruf = ModAbruf.AbrufIni()
        Gui.Meldungen.Clear()
        Gui.Lauf(Sub()
                     Dim f As New FrmDirekt()
                     f.Show()
                     f.BefEinlesen.PerformClick()
                 End Sub)
        Assert.Contains("Fehler beim Öffnen der seriellen Schnittstelle 'COM 1'", Gui.Meldungen)
        Assert.Contains("Schnittstelle kann nicht geöffnet werden", Protokoll())
    End Sub

    <Fact>
    Public Sub EinmaligerAbrufSofortRuftMarkierteStationenAb()
        Dim s As String = AbrufTests.Vorbereiten()
        ' The station has an empty password, so Anfrage accepts the placeholder P000000 and
        ' answers /ABC5VC2 V1.0.
        Dim geraet As New Global.Geraet.Station(0, "VC2", "")
        geraet.Starten()
        TcpStation(geraet)
        ModKunden.KunIni(s)
        Try
            Gui.Lauf(Sub()
                         ' Hilfe > Kommunikation
                         Dim m As New FrmMoTe()
                         ' The menu handler is private and is called by reflection. It opens the
                         ' trace window, which writes Kommunikation.log, and that log is read
                         ' below.
                         GetType(FrmMoTe).GetMethod("mnuCommLog_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, {m, EventArgs.Empty})
                         Gui.BeiFormular = AddressOf AbrufSchliessen
                         Dim f As New FrmModem()
                         f.Show()
                         f.OptSofort.Checked = True
                         f.BefAbrufen.PerformClick()
                     End Sub)
        Finally
            geraet.Beenden()
        End Try
        Assert.Contains("Einmaliger Abrufauftrag gestartet", Protokoll())
        ' The exact spacing after "ok" and the line break before the next entry are part of the
        ' check.
        Assert.Contains("S07 IP-Connect K01ok  " & vbCrLf & "Abrufauftrag abgearbeitet", Protokoll())
        Assert.EndsWith("Alle Messtellen wurden fehlerfrei abgerufen !" & vbCrLf & New String("*"c, 65) & vbCrLf, Protokoll())
        Dim sTrace As String = File.ReadAllText(Path.Combine(IniFileUtils.GetConfigFilePath(), "Kommunikation.log"))
        Assert.Contains(" -> /?P000000K1", sTrace)
        ' CR and LF arrive as 13 and 10 and are traced as <0D><0A>. Trace masks each character
        ' with And 127, so the station's parity bit does not show in the text.
        Assert.Contains(" <- /ABC5VC2 V1.0<0D><0A>", sTrace)
        ' Der sofortige Auftrag behält sein Intervall
        Assert.Equal("E", ModAbruf.FAbruf.Intervall)
        ' Trace returns at once when its callback is Nothing, so later tests no longer write to
        ' this test's window.
        ModAbruf.FAbruf.FCBTrace = Nothing
    End Sub

    <Fact>
    Public Sub BereitschaftFuehrtLeitrechnerAuftragAus()
        Dim s As String = AbrufTests.Vorbereiten()
        Dim geraet As New Global.Geraet.Station(0, "VC2", "")
        geraet.Starten()
        TcpStation(geraet)
        ModKunden.KunIni(s)
        ModPeriode.PeriodeIni()
        ' The job file is written after PeriodeIni and before the run. It covers yesterday to
        ' today.
        File.WriteAllText(Path.Combine(s, "ABRUF.TLR"), "A;" & Today.AddDays(-1).ToString("yyyy-MM-dd") & ";" & Today.ToString("yyyy-MM-dd") & ";S;" & Today.ToString("yyyy-MM-dd") & ";00:00:00")
        Try
            Gui.Lauf(Sub()
                         ' AbrufIni runs inside Gui.Lauf, together with the handler that uses
                         ' FAbruf.
                         ModAbruf.FAbruf = ModAbruf.AbrufIni()
                         Gui.BeiFormular = AddressOf AbrufSchliessen
                         Dim f As New FrmMoTe()
                         f.mmuModemBereit_Click(f, EventArgs.Empty)
                     End Sub)
        Finally
            geraet.Beenden()
        End Try
        Assert.Contains("LR-gesteuerter Abrufauftrag gestartet", Protokoll())
        Assert.EndsWith("Alle Messtellen wurden fehlerfrei abgerufen !" & vbCrLf & New String("*"c, 65) & vbCrLf, Protokoll())
        Assert.StartsWith("1;", File.ReadAllText(Path.Combine(s, "STATUS.TLR")))
        ' NEUDATA.TLR has to contain the configured export value Einst.VExport.
        Assert.Contains(Einst.VExport, File.ReadAllText(Path.Combine(s, "NEUDATA.TLR")))
    End Sub

    <Fact>
    Public Sub PeriodischeAbrufeWerdenGespeichert()
        Gui.Lauf(Sub()
                     ModPeriode.PeriodeIni()
                     Dim f As New FrmPeriode()
                     f.Show()
                     f._PTag_0.Text = "5"
                     f._PStd_0.Text = "6"
                     ' An empty minute field has to be stored as 0.
                     f._PMin_0.Text = ""
                     ' OptAlle is checked, so OptMark is expected to be False after loading.
                     f._OptAlle_0.Checked = True
                     f.BefSpeichern.PerformClick()
                 End Sub)
        ' Periode is set up and loaded again after the form has run, so the checks read the stored
        ' values.
        ModPeriode.PeriodeIni()
        ModPeriode.PeriodeLaden()
        Assert.Equal(5S, ModPeriode.Periode(0).Tag)
        Assert.Equal(6S, ModPeriode.Periode(0).Std)
        Assert.Equal(0S, ModPeriode.Periode(0).Min)
        Assert.False(ModPeriode.Periode(0).OptMark)
        ' Row 1 was left empty, and -1 is expected as its day.
        Assert.Equal(-1S, ModPeriode.Periode(1).Tag)
    End Sub

    <Fact>
    Public Sub ProtokollAnzeigenUndLoeschen()
        Dim sDatei As String = Path.Combine(AuswertTests.Ordner(), "PROT.TXT")
        ' The form feed line is shown as 65 dots. With EndPos set, the last item is selected,
        ' which is index 2 here.
        File.WriteAllText(sDatei, "Zeile 1" & vbCrLf & Chr(12) & "Zeile 2" & vbCrLf)
        Gui.Lauf(Sub()
                     ModAnzeige.Anzeige.DateiName = sDatei
                     ModAnzeige.Anzeige.EndPos = True
                     Dim f As New FrmAnzeige()
                     f.Show()
                     Assert.Equal({"Zeile 1", New String("."c, 65), "Zeile 2"}, f.AList.Items.Cast(Of String))
                     Assert.Equal(2, f.AList.SelectedIndex)
                     f.BefLöschen.PerformClick()
                 End Sub)
        ' Deleting leaves the old contents as PROT.BAK.
        Assert.False(File.Exists(sDatei))
        Assert.True(File.Exists(Path.ChangeExtension(sDatei, "BAK")))
    End Sub

    ''' <summary>
    ''' Druckt sText über ModAnzeige.PrintPage, wie pd es nach dem Druckdialog aufruft (hier ist kein
    ''' Drucker); gibt die Zahl der Seiten und den danach ungelesenen Text zurück.
    ''' </summary>
    Private Shared Function Drucken(ByVal sText As String, ByVal pd As Drawing.Printing.PrintDocument, ByRef sRest As String) As Integer
        Dim t As Type = GetType(FrmAbruf).Assembly.GetType("MoTe.ModAnzeige")
        Dim leser As New StreamReader(New MemoryStream(Text.Encoding.Default.GetBytes(sText)))
        ' PrintPage reads the private static fields of ModAnzeige: the reader, the font and the
        ' page counter. All three are set here by reflection, starting at page 1.
        t.GetField("_streamToPrint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, leser)
        t.GetField("_printFont", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, ModAnzeige.DruckerInitialisieren(10S))
        t.GetField("_iPage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, 1)
        Dim n As Integer = 0
        Using bild As New Drawing.Bitmap(850, 1100), g As Drawing.Graphics = Drawing.Graphics.FromImage(bild)
            ' A margin rectangle of 650 by 900 at 100,100 on an 850 by 1100 page.
            Dim e As New Drawing.Printing.PrintPageEventArgs(g, New Drawing.Rectangle(100, 100, 650, 900), New Drawing.Rectangle(0, 0, 850, 1100), Nothing)
            Do
                n += 1
                t.GetMethod("PrintPage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {pd, e})
            Loop While e.HasMorePages AndAlso n < 10
        End Using
        ' Whatever PrintPage left unread shows where printing stopped.
        sRest = leser.ReadToEnd()
        Return n
    End Function

    <Fact>
    Public Sub DruckNurDerGewaehlteSeitenbereich()
        Dim sRest As String = ""
        Using pd As New Drawing.Printing.PrintDocument()
            ' im Druckdialog Seiten 2 bis 2 gewählt
            pd.PrinterSettings.PrintRange = Drawing.Printing.PrintRange.SomePages
            pd.PrinterSettings.FromPage = 2
            pd.PrinterSettings.ToPage = 2
            ' The text has pages A, B and C, split by form feeds. With pages 2 to 2 chosen, one
            ' PrintPage call skips A and prints B, and it must stop after B's form feed, leaving
            ' "C" and CRLF unread.
            Assert.Equal(1, Drucken("A" & vbCrLf & Chr(12) & vbCrLf & "B" & vbCrLf & Chr(12) & vbCrLf & "C" & vbCrLf, pd, sRest))
            Assert.Equal("C" & vbCrLf, sRest)
        End Using
    End Sub
End Class
