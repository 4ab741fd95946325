Imports System.Reflection

''' <summary>
''' Each test begins with Vorbereiten, which depends on AuswertTests.Ordner. UI work runs through
''' Gui.Lauf, and call results are read from the module state ModAbruf.FAbruf and from the files in
''' the temporary folder.
''' </summary>
Public Class AbrufTests
    ''' <summary>
    ''' Looks up the module type by name in the assembly that holds FrmAbruf, so the private shared
    ''' members AnfrageString and FilterDatum can be called by reflection.
    ''' </summary>
    Private Shared ReadOnly _abruf As Type = GetType(FrmAbruf).Assembly.GetType("MoTe.ModAbruf")

    ''' <summary>
    ''' Einstellungen wie nach dem Programmstart, Ordner neu, ein Versuch je Abruf.
    ''' </summary>
    Friend Shared Function Vorbereiten() As String
        ' Ordner resets Einst through EinstIni, so the settings below must be assigned after it;
        ' anything set earlier would be overwritten.
        Dim s As String = AuswertTests.Ordner()
        Einst.VMeldung = s
        Einst.VLeitr = s
        Einst.VKunden = s
        Einst.MTry = 1
        Einst.MWaitW = 0
        Einst.Namensgebung = 2
        ' Set to the same limit of 10 that is passed to KunTabCsvLaden below.
        ModEinst.Liz.Anzahl = 10
        ModLr.LrIni()
        ' The stored settings get the span from two days ago to today, the same span that
        ' Einzelabruf sets on FAbruf.
        Dim eins As ModEinst.TSettingsTyp = ModEinst.SettingsLaden()
        eins.EVon = Today.AddDays(-2)
        eins.EBis = Today
        ModEinst.AbrufSettingsSichern(eins)
        ' Replacing FAbruf with a fresh record keeps fields from an earlier test, such as Fehler
        ' or Sr, out of this one.
        ModAbruf.FAbruf = ModAbruf.AbrufIni()
        ModKunden.KunIni(s)
        ModKunden.KunTabCsvLaden(10, s)
        Return s
    End Function

    Private Shared Function Station(ByVal sTelNr As String, ByVal sPass As String) As KundenTyp
        ' A phone number in host:port form is what the tests below drive as a TCP connection,
        ' which the log records as "IP-Connect".
        Dim k As New KundenTyp With {.Kenn = "S01", .Name = "Nordwerk", .TelNr = sTelNr, .Pass = sPass, .Ger = "VC2"}
        k.Kan(0) = True
        k.Kan(1) = True
        ModKunden.KunTab.Add(k)
        Return k
    End Function

    Private Shared Function Protokoll() As String
        Dim s As List(Of String) = AbrufJobTests.ProtokollZeilen()
        ' The assertions expect the station's result line in the third entry from the end of the
        ' log lines.
        Return s(s.Count - 3)
    End Function

    ''' <summary>
    ''' Wie FrmEinzel.BefAbrufen_Click den Einzelabruf einer Station startet.
    ''' </summary>
    Private Shared Sub Einzelabruf(ByVal k As KundenTyp)
        ModKunden.Kunde = k
        Gui.Lauf(Sub()
                     With ModAbruf.FAbruf
                         .Initialize()
                         .Modem = True
                         .Einzel = True
                         .ZeitBeg = Today.AddDays(-2)
                         .ZeitEnd = Today
                         ' IndexOf gives -1 if k is not in KunTab, so the station must be added
                         ' first, as Station does.
                         .KundIdx = CShort(ModKunden.KunTab.IndexOf(k))
                     End With
                     ' ShowDialog blocks the UI thread until FrmAbruf closes; meanwhile the Gui
                     ' timer answers any message boxes.
                     Call New FrmAbruf().ShowDialog()
                 End Sub)
    End Sub

    <Fact>
    Public Sub EinzelabrufUeberTcpSchreibtTelegrammUndProtokoll()
        Vorbereiten()
        ' Global. is needed because Visual Basic names ignore case, so a bare Geraet would resolve
        ' to the local variable geraet.
        Dim geraet As New Global.Geraet.Station(0, "VC2", "")
        geraet.Starten()
        Dim k As KundenTyp = Station("127.0.0.1:" & geraet.Port, "000000")
        ' Counts the temporary files before the call so the count can be compared afterwards.
        Dim iTemp As Integer = Directory.GetFiles(Path.GetTempPath(), "tmp*.tmp").Length
        Try
            Gui.Lauf(Sub()
                         Dim f As New FrmEinzel()
                         f.Show()
                         Application.DoEvents()
                         f.lvKuList.Items(0).Selected = True
                         f.BefAbrufen.PerformClick()
                     End Sub)
        Finally
            ' Finally stops the simulated device even when the UI code throws, so its port does
            ' not stay open for later tests.
            geraet.Beenden()
        End Try
        Assert.Equal("S01 IP-Connect K01ok  Z00:ok ", Protokoll())
        ' Der Kanal hinterlässt keine leere Datei im Temp-Ordner
        Assert.Equal(iTemp, Directory.GetFiles(Path.GetTempPath(), "tmp*.tmp").Length)
        ' Builds the expected file name from today's date. For 2026-12-15 it traces as
        ' Right("2026",1)="6", Hex(12)="C", and day 15 > 9 gives Chr(65+5)="F", which yields
        ' "12345678D.6CF".
        Dim sTelegramm As String = Path.Combine(Einst.VDaten, "12345678D." & Right(CStr(Today.Year), 1) & Hex(Today.Month) & If(Today.Day > 9, Chr(Asc("A") + Today.Day - 10), CStr(Today.Day)))
        Assert.Contains("K15.1(" & Today.ToString("ddMMyy") & ")", File.ReadAllText(sTelegramm))
        ' With Namensgebung 2 the export name is the telegram name with "_" in front, as
        ' ExportDNameNachNamensgebung also shows.
        Dim sExport As String = Path.Combine(Einst.VExport, "_" & Path.GetFileName(sTelegramm))
        Assert.True(File.Exists(sExport))
        ' The list file NEUDATA.TLR in the VLeitr folder must name the full export path.
        Assert.Contains(sExport, File.ReadAllText(Path.Combine(Einst.VLeitr, "NEUDATA.TLR")))
    End Sub

    <Fact>
    Public Sub FalschesPasswortWirdProtokolliert()
        Vorbereiten()
        ' The device expects 123456 but the station sends 654321, so the transfer after connecting
        ' fails.
        Dim geraet As New Global.Geraet.Station(0, "VC2", "123456")
        geraet.Starten()
        Try
            Einzelabruf(Station("127.0.0.1:" & geraet.Port, "654321"))
        Finally
            geraet.Beenden()
        End Try
        Assert.True(ModAbruf.FAbruf.Fehler)
        Assert.StartsWith("S01 IP-Connect K01IP-Transfer-Fehler", Protokoll())
    End Sub

    <Fact>
    Public Sub AbgewiesenesVerbindenIstIpConnectFehler()
        Vorbereiten()
        ' Port 0 lets the system pick a free port, and stopping the listener leaves nothing
        ' listening there, so the connect is refused and the log shows IP-Connect-Fehler.
        Dim frei As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        frei.Start()
        Dim iPort As Integer = CType(frei.LocalEndpoint, Net.IPEndPoint).Port
        frei.Stop()
        Einzelabruf(Station("127.0.0.1:" & iPort, "000000"))
        Assert.True(ModAbruf.FAbruf.Fehler)
        Assert.Equal("S01 IP-Connect-Fehler ", Protokoll())
    End Sub

    <Fact>
    Public Sub AnfrageStringSetztPasswortUndZeitraum()
        Vorbereiten()
        ' Each call runs the private AnfrageString with one request string and uses the current
        ' FAbruf fields.
        Dim anfrage As Func(Of String, String) = Function(s) CStr(_abruf.GetMethod("AnfrageString", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {s}))
        With ModAbruf.FAbruf
            .Ger = ModKunden.FGerCfg.GerNameToIndex("VC2")
            .ZeitBeg = New Date(2026, 11, 1)
            .ZeitEnd = New Date(2026, 11, 30)
            .Pass = "123456"
            ' Traced, the stored password 000000 is replaced by Pass, the trailing D becomes
            ' ZeitEnd and then ZeitBeg as ddMMyy (301126 then 011126), and "!" is appended.
            Assert.Equal("/?P123456K1301126011126!", anfrage("/?P000000K1D"))
            Assert.Equal("/?P123456X!", anfrage("/?X"))
            ' A nonzero Sr inserts "G" and its value before the command, as in "G3X".
            .Sr = 3
            Assert.Equal("/?P123456G3X!", anfrage("/?X"))
            .Sr = 0
            .Pass = "000000"
            ' A request that already holds the same password keeps it once, and only "!" is added.
            Assert.Equal("/?P000000X!", anfrage("/?P000000X"))
            ' Typ 0 bekommt kein Passwort
            .Pass = "123456"
            .Ger = ModKunden.FGerCfg.GerNameToIndex("TTGW")
            Assert.Equal("/?X!", anfrage("/?X"))
            ' Periodischer Abruf bis heute: die VC-Uhr bekommt einen Tag mehr
            .Ger = ModKunden.FGerCfg.GerNameToIndex("VC2")
            .Auslöser = "P"
            .ZeitEnd = Today
            Einst.ATgw = 0
            ' ZeitBeg is still 2026-11-01 from above, so the end part changes to tomorrow while
            ' the begin part stays 011126.
            Assert.Equal("/?P123456K1" & Today.AddDays(1).ToString("ddMMyy") & "011126!", anfrage("/?P000000K1D"))
        End With
    End Sub

    <Fact>
    Public Sub FilterDatumLaesstNurDenZeitraumDurch()
        Vorbereiten()
        ' FilterDatumSet reads ZeitBeg and ZeitEnd, so it must run after they are set.
        ModAbruf.FAbruf.ZeitBeg = New Date(2026, 12, 2)
        ModAbruf.FAbruf.ZeitEnd = New Date(2026, 12, 3)
        ModAbruf.FilterDatumSet()
        Dim filter As Func(Of String, Boolean) = Function(s) CBool(_abruf.GetMethod("FilterDatum", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {s}))
        ' In order, a date after ZeitEnd is rejected and so is the following X line; dates inside
        ' the span pass together with the lines that follow them; dates before ZeitBeg, or later
        ' in another month, are rejected. The filter therefore keeps state from line to line.
        Assert.Equal({False, False, True, True, True, False, False},
                     {"K15.1(041226)", "X", "K15.1(031226)", "X", "K16.1(021226)", "K15.1(011226)", "K15.1(311226)"}.Select(filter))
        ' After resetting, a K15.1 line with date 000000 is rejected, and the in-range line after
        ' it is rejected too.
        ModAbruf.FilterDatumSet()
        Assert.False(filter("K15.1(000000)"))
        Assert.False(filter("K15.1(021226)"))
    End Sub

    <Fact>
    Public Sub PeriodeNextMonatlichTaeglichStuendlich()
        ' Per the assertions, entry 0 is monthly, entry 1 daily and entry 2 hourly after
        ' PeriodeIni.
        ModPeriode.PeriodeIni()
        ModPeriode.Periode(0).Tag = 28
        ModPeriode.Periode(0).Std = 6
        ModPeriode.Periode(0).Min = 0
        Dim a As ModAbruf.AbrAuftragTyp = ModPeriode.PeriodeNext()
        Assert.Equal("M", a.Intervall)
        ' A monthly job starts on the first day of the month before its end month.
        Assert.Equal(New Date(a.ZeitEnd.AddMonths(-1).Year, a.ZeitEnd.AddMonths(-1).Month, 1), a.ZeitBeg)
        ' The result depends on the clock, so only bounds are checked: the next 28th at 06:00 that
        ' lies after now.
        Assert.True(a.ZeitEnd > Now AndAlso a.ZeitEnd <= Now.AddMonths(1) AndAlso a.ZeitEnd.Day = 28)
        ' Tag 31 ist in kürzeren Monaten deren letzter Tag
        ModPeriode.Periode(0).Tag = 31
        a = ModPeriode.PeriodeNext()
        ' Day 31 in a 30-day month ends on the 30th.
        Assert.True(a.ZeitEnd > Now AndAlso a.ZeitEnd.Day = Date.DaysInMonth(a.ZeitEnd.Year, a.ZeitEnd.Month))
        ModPeriode.PeriodeIni()
        ModPeriode.Periode(1).Std = 6
        ModPeriode.Periode(1).Min = 0
        a = ModPeriode.PeriodeNext()
        Assert.Equal("T", a.Intervall)
        ' A daily job covers the two days before its end.
        Assert.Equal(a.ZeitEnd.AddDays(-2), a.ZeitBeg)
        Assert.True(a.ZeitEnd > Now AndAlso a.ZeitEnd <= Now.AddDays(1))
        ' der früheste Eintrag gewinnt: stündlich vor täglich in zwei Stunden
        ModPeriode.Periode(1).Std = CShort((Now.Hour + 2) Mod 24)
        ModPeriode.Periode(2).Min = 30
        a = ModPeriode.PeriodeNext()
        Assert.Equal("H", a.Intervall)
        ' An hourly job starts one day before its end, and its AbrZeit equals ZeitEnd.
        Assert.Equal(a.ZeitEnd.AddDays(-1), a.ZeitBeg)
        Assert.True(a.ZeitEnd > Now AndAlso a.ZeitEnd <= Now.AddHours(1) AndAlso a.ZeitEnd.Minute = 30)
        Assert.Equal(a.ZeitEnd, a.AbrZeit)
    End Sub

    <Fact>
    Public Sub V24GetchLiestJeAufrufEinZeichen()
        ' An ephemeral loopback listener stands in for the remote end of the TCP client.
        Dim frei As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        frei.Start()
        Dim zeichen As New List(Of Short)
        Gui.Lauf(Sub()
                     Dim f As New FrmAbruf()
                     f.InitTCPClient(True)
                     ' The third argument of Connect is the timeout passed to it.
                     Assert.True(f.FTCPClient.Connect("127.0.0.1", CType(frei.LocalEndpoint, Net.IPEndPoint).Port, 2000))
                     Using c As Net.Sockets.TcpClient = frei.AcceptTcpClient()
                         c.GetStream().Write({65, 66}, 0, 2)
                         ' Waits up to 50 × 20 ms for both bytes to arrive in the receive buffer,
                         ' so v24getch does not race the network.
                         For i As Integer = 1 To 50
                             If f.FTCPClient.RxCount = 2 Then Exit For
                             Threading.Thread.Sleep(20)
                         Next
                         For i As Integer = 1 To 3
                             ' The third call finds the buffer empty and returns 0.
                             zeichen.Add(ModV24.v24getch(f))
                         Next
                     End Using
                     ' Closes the client before the listener stops.
                     f.InitTCPClient(False)
                 End Sub)
        frei.Stop()
        Assert.Equal({65S, 66S, 0S}, zeichen)
    End Sub

    <Fact>
    Public Sub TelegrammNummernImAllgemeinenFormat()
        Vorbereiten()
        ' Namensgebung 0 selects the general TELEGRAM.nnn names.
        Einst.Namensgebung = 0
        Dim sOrdner As String = Einst.VDaten & Path.DirectorySeparatorChar
        Assert.Equal("TELEGRAM.000", ModAbruf.GetNextMOPName(sOrdner))
        File.WriteAllText(sOrdner & "TELEGRAM.007", "")
        File.WriteAllText(sOrdner & "TELEGRAM.041", "")
        ' The next number follows the highest existing one (041 gives 042); the gap after 007 is
        ' not filled.
        Assert.Equal("TELEGRAM.042", ModAbruf.GetNextMOPName(sOrdner))
        ' rollierend: nach TELEGRAM.999 die fehlende oder älteste Nummer
        Einst.bAllgRoll = True
        File.WriteAllText(sOrdner & "TELEGRAM.999", "")
        Assert.Equal("TELEGRAM.000", ModAbruf.GetNextMOPName(sOrdner))
    End Sub

    <Fact>
    Public Sub LrAbrufLiestAbrufTlr()
        Vorbereiten()
        Dim sDatei As String = Path.Combine(Einst.VLeitr, "ABRUF.TLR")
        ' One line in ABRUF.TLR holds the fields separated by semicolons: a code, begin date, end
        ' date, a second code, and the call date and time.
        File.WriteAllText(sDatei, "A;2026-12-01;2026-12-15;U;2026-12-16;06:10:00" & vbCrLf)
        Assert.True(ModLr.LrAbruf())
        With ModAbruf.FAbruf.L
            Assert.False(.OptMark)
            Assert.True(.OptZeit)
            Assert.Equal(New Date(2026, 12, 1), .ZeitBeg)
            Assert.Equal(New Date(2026, 12, 15), .ZeitEnd)
            Assert.Equal(New Date(2026, 12, 16, 6, 10, 0), .AbrZeit)
        End With
        ' LrAbruf deletes the file after reading it, so a second call finds nothing and returns
        ' False.
        Assert.False(File.Exists(sDatei))
        Assert.False(ModLr.LrAbruf())
    End Sub
End Class
