Imports System.Reflection

''' <summary>
''' Der Start hinter der Lizenzprüfung, das Hauptfenster und seine Dialoge.
''' </summary>
Public Class MoTeTests
    ''' <summary>
    ''' Was FrmMoTe_Load nach InfoLaden tut, mit den Lizenzdaten, die InfoLaden setzt.
    ''' </summary>
    Private Shared Sub StartHinterDerLizenz(ByVal f As FrmMoTe)
        ' The license check does not run here, so company and count are set by hand; Anzahl 10 is
        ' later passed to KunTabKonvert.
        ModEinst.Liz.Firma = "Stadtwerke Test"
        ModEinst.Liz.Anzahl = 10
        ' Each step reads module state that the steps before it have set, so this order must be
        ' kept.
        ModBib.TexteInit()
        ModEinst.SettingsLaden()
        ModEinst.EinstIni()
        Assert.True(ModEinst.EinstLaden())
        ModEinst.EinstVerzeichnisse()
        ModAbruf.FAbruf = ModAbruf.AbrufIni()
        ' The device configuration has to be loaded before KunIni reads the customer folder.
        Assert.True(ModKunden.FGerCfg.LadenOk)
        ModKunden.KunIni(Einst.VKunden)
        ModKunden.KunTabKonvert(ModEinst.Liz.Anzahl)
        ModAuswert.AuswertIni()
        ModPeriode.PeriodeLaden()
        ModEht.EhtIni(f)
        ModLr.LrIni()
        ModBib.LoadWinVer()
    End Sub

    <Fact>
    Public Sub StartWandeltAlteKundentabelleUndPrueftDlls()
        Dim s As String = AbrufTests.Vorbereiten()
        ' Stores the prepared settings so that the EinstLaden in StartHinterDerLizenz has a saved
        ' configuration to read.
        ModEinst.EinstSpeichern()
        Dim satz As New ModKunden.KunSatzTyp
        ' Initialize comes first so the record's fields exist before Kan(1) is set.
        satz.Initialize()
        satz.Kenn = "ALT1"
        satz.Name = "Altwerk"
        satz.TelNr = "0301234"
        satz.Pass = "000000"
        satz.Ger = "MAZ"
        satz.MIni = 2
        satz.Kan(1) = True
        ' The record length is Len(satz), so FilePut at record 1 writes exactly one fixed-size
        ' record of this layout.
        FileOpen(1, Path.Combine(s, "KUNDEN.TTT"), OpenMode.Random, OpenAccess.Write, OpenShare.Default, Len(satz))
        FilePut(1, satz, 1)
        FileClose(1)
        ' Cleared so that Assert.Empty below sees only the messages from this start.
        Gui.Meldungen.Clear()
        Gui.Lauf(Sub()
                     Dim f As New FrmMoTe()
                     StartHinterDerLizenz(f)
                     Assert.False(f.mnuEhtEinlesen.Visible)
                 End Sub)
        Assert.Empty(Gui.Meldungen)
        Assert.Equal("MOTE_DLL V3.45", ModAuswert.DLLVersion)
        Assert.Equal("MOTE_ASW V1.80", ModAuswert.AswDLLVersion)
        ' The fields follow the record: the 2 is MIni, and the only 1 after it comes from Kan(1) =
        ' True.
        Assert.Equal("ALT1;Altwerk;0301234;000000;MAZ;2;0;0;1;0;0;0;0;0", File.ReadAllText(Path.Combine(s, "KUNDEN.CSV")).Trim())
    End Sub

    <Fact>
    Public Sub EinstellungenOkSpeichertAbbrechenNicht()
        Dim s As String = AuswertTests.Ordner()
        Dim sCfg As String = Path.Combine(IniFileUtils.GetConfigFilePath(), "MOTE_PAR.CFG")
        ' Without the file, the first run can show that Cancel does not create it.
        File.Delete(sCfg)
        Gui.Lauf(Sub()
                     Gui.BeiFormular = Sub(d)
                                           Dim e As FrmEinst = TryCast(d, FrmEinst)
                                           ' BeiFormular is called again and again, so only a
                                           ' visible FrmEinst is handled.
                                           If e Is Nothing OrElse Not e.Visible Then Exit Sub
                                           e.BefAbbrechen.PerformClick()
                                       End Sub
                     Dim f As New FrmMoTe()
                     f.mnuEinstellung_Click(f, EventArgs.Empty)
                 End Sub)
        Assert.False(File.Exists(sCfg))
        Dim bGeklickt As Boolean = False
        Gui.Lauf(Sub()
                     Gui.BeiFormular = Sub(d)
                                           Dim e As FrmEinst = TryCast(d, FrmEinst)
                                           ' bGeklickt makes the fields be filled and OK be
                                           ' clicked only once, even though the callback keeps
                                           ' firing.
                                           If e Is Nothing OrElse Not e.Visible OrElse bGeklickt Then Exit Sub
                                           bGeklickt = True
                                           e.MPort.Value = 3
                                           e.DBaud.SelectedIndex = 1
                                           e.MTon.SelectedIndex = 0
                                           e.MAmt.Text = "0"
                                           e.MWaitA.Value = 30
                                           e.MEnde.SelectedIndex = 1
                                           e.ATgw.Value = 6
                                           e.VLeitr.Text = Path.Combine(s, "Leitrechner")
                                           e.Namensgebung.SelectedIndex = 1
                                           e.AllgRoll.Checked = True
                                           ' außerhalb des Timers, damit die Meldungen darin beantwortet werden
                                           e.BeginInvoke(New Action(AddressOf e.BefOK.PerformClick))
                                       End Sub
                     Dim f As New FrmMoTe()
                     f.mnuEinstellung_Click(f, EventArgs.Empty)
                 End Sub)
        ' Reloads from the stored file, so the asserts below check what was saved and not what is
        ' still in memory.
        ModEinst.EinstIni()
        Assert.True(ModEinst.EinstLaden())
        With Einst
            Assert.Equal({3S, 1S, 0, 30S, 1S, 6S, 1S}, New Object() {.MPort, .DBaud, .MTon, .MWaitA, .MEnde, .ATgw, .Namensgebung})
            Assert.Equal("0", .MAmt)
            Assert.True(.bAllgRoll)
            Assert.Equal(Path.Combine(s, "Leitrechner"), .VLeitr)
        End With
        ' The OK path also creates the host directory that was entered.
        Assert.True(Directory.Exists(Path.Combine(s, "Leitrechner")))
    End Sub

    <Fact>
    Public Sub SeiteEinrichtenSpeichertTwips()
        AuswertTests.Ordner()
        Gui.Meldungen.Clear()
        Dim sLinks As String = Nothing
        Gui.Lauf(Sub()
                     Dim f As New FrmSeite()
                     f.Show()
                     f.SOben.Text = 1.5.ToString()
                     ' ein leerer Rand wird gemeldet; wieder aktiv, behält der Dialog die Eingabe
                     f.SLinks.Text = ""
                     ' Should fail because of the empty left margin.
                     f.BefOK.PerformClick()
                     ' Pumps messages for about a second so that the message box is answered and
                     ' the dialog becomes active again before SLinks is read.
                     For i As Integer = 1 To 10
                         Application.DoEvents()
                         Threading.Thread.Sleep(100)
                     Next
                     sLinks = f.SLinks.Text
                     f.SLinks.Text = 2.ToString()
                     f.SSize.SelectedIndex = 2
                     f.SAbstand.SelectedIndex = 2
                     f.BefOK.PerformClick()
                 End Sub)
        Assert.Contains("Bitte die Ränder als Zahl in cm eingeben", Gui.Meldungen)
        Assert.Equal("", sLinks)
        ModEinst.EinstIni()
        ModEinst.EinstLaden()
        ' The margins are stored in twips at 1440 per inch: 1.5 cm × 1440 / 2.54 = 850.4 gives
        ' 850, and 2 cm gives 1133.9, rounded to 1134.
        Assert.Equal({850S, 1134S, 11S, 30S}, {Einst.SObenTwips, Einst.SLinksTwips, Einst.SSizeDots, Einst.SAbstandTwips})
    End Sub

    <Fact>
    Public Sub BeendenSpeichertFensterlage()
        Gui.Lauf(Sub()
                     Dim f As New FrmMoTe()
                     f.Left = 40
                     f.Top = 50
                     ' The handler is private, so it is called through reflection with a user
                     ' close; the form is never shown.
                     GetType(FrmMoTe).GetMethod("FrmMoTe_FormClosing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, New FormClosingEventArgs(CloseReason.UserClosing, False)})
                 End Sub)
        Dim s As ModEinst.TSettingsTyp = ModEinst.SettingsLaden()
        Assert.False(s.MainState)
        Assert.Equal({40S, 50S}, {s.MainLeft, s.MainTop})
    End Sub

    <Fact>
    Public Sub HilfeNurMitHandbuch()
        Dim sHandbuch As String = Path.Combine(PathUtils.GetProgramDataDir(), "Help", "Manual-MoTe-de.pdf")
        Directory.CreateDirectory(Path.GetDirectoryName(sHandbuch))
        File.Delete(sHandbuch)
        ' Without the manual file, the help menu item is disabled.
        Assert.False(Gui.LaufMit(Function() New FrmMoTe().mnuHelp.Enabled))
        File.WriteAllText(sHandbuch, "%PDF-1.4")
        ' ein xdg-open vorn im PATH, das nur aufschreibt, was es öffnen soll
        Dim sBin As String = AuswertTests.Ordner()
        Dim sAufruf As String = Path.Combine(sBin, "aufruf.txt")
        ' The script writes its arguments to aufruf.txt, and putting sBin first in PATH makes it
        ' win over the real xdg-open.
        File.WriteAllText(Path.Combine(sBin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > " & sAufruf & vbLf)
        ' The shell only runs the script once the execute bit is set.
        Process.Start("chmod", "+x " & Path.Combine(sBin, "xdg-open")).WaitForExit()
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", sBin & ":" & sPath)
        Try
            Gui.Lauf(Sub()
                         Dim f As New FrmMoTe()
                         Assert.True(f.mnuHelp.Enabled)
                         f.mnuHelp.PerformClick()
                     End Sub)
            ' The viewer is started without waiting, so the test polls for up to five seconds.
            For i As Integer = 1 To 50
                If File.Exists(sAufruf) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(sHandbuch, File.ReadAllText(sAufruf).Trim())
        Finally
            ' PATH and the manual are reset even when an assert fails, so later tests see the old
            ' state.
            Environment.SetEnvironmentVariable("PATH", sPath)
            File.Delete(sHandbuch)
        End Try
    End Sub

    <Fact>
    Public Sub InfoZeigtVersionenUndLizenz()
        ModAuswert.AuswertIni()
        ModEinst.Liz.Firma = "Stadtwerke Test"
        ModEinst.Liz.Anzahl = 10
        ' With DGültig False, the dialog is expected to show the usage period as "Unbegrenzt".
        ModEinst.Liz.DGültig = False
        Gui.Lauf(Sub()
                     Dim f As New FrmInfo()
                     f.Show()
                     ' The plug-in box lists both DLL versions, one per line, separated by CRLF.
                     Assert.Equal("MOTE_DLL V3.45" & vbCrLf & "MOTE_ASW V1.80", f.txtPlugIn.Text)
                     Assert.Equal("Stadtwerke Test", f.Firma.Text)
                     Assert.Equal("10", f.Anzahl.Text)
                     Assert.Equal("Unbegrenzt", f.Nutzbar.Text)
                 End Sub)
    End Sub
End Class

''' <summary>
''' Runs the real installer through Mono's installutil against an empty data folder.
''' </summary>
Public Class InstallTests
    <Fact>
    Public Sub InstallutilLegtDatenordnerAnUndProtokolliert()
        Dim sDir As String = PathUtils.GetProgramDataDir()
        Dim sLog As String = Path.Combine(sDir, "MoTeInstall.log")
        ' eine neue Maschine: der Datenordner fehlt (der vorhandene wird beiseitegelegt)
        Dim bDa As Boolean = Directory.Exists(sDir)
        ' Moving the existing folder aside makes the installer find none, and the finally block
        ' puts it back.
        If bDa Then Directory.Move(sDir, sDir & ".vorher")
        Try
            ' der Wirt des Installers: Monos installutil auf MoTe.exe (ein Pfad mit "/" vorn wäre eine Option)
            Dim info As New ProcessStartInfo("mono", "/usr/lib/mono/4.5/installutil.exe MoTe.exe") With {
                .WorkingDirectory = Path.GetDirectoryName(GetType(InstallHelper).Assembly.Location), .UseShellExecute = False, .RedirectStandardOutput = True}
            Using p As Process = Process.Start(info)
                ' Standard output is read to the end before WaitForExit, so a full pipe cannot
                ' block the child process.
                p.StandardOutput.ReadToEnd()
                p.WaitForExit()
            End Using
            Assert.True(Directory.Exists(sDir))
            Assert.Contains("Pfadzugriffe werden gesetzt: '" & sDir & "'", File.ReadAllText(sLog))
        Finally
            If bDa Then
                ' Removes the folder the installer made before the saved one is moved back, since
                ' Directory.Move needs a free target.
                If Directory.Exists(sDir) Then Directory.Delete(sDir, True)
                Directory.Move(sDir & ".vorher", sDir)
            End If
        End Try
    End Sub
End Class
