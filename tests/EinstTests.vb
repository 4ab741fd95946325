''' <summary>
''' Tests the persistence of settings and the licence check. The first test writes a TSettingsTyp
''' through WinSettingsSichern and AbrufSettingsSichern and checks that SettingsLaden returns the
''' same values. The second saves Einst, rewrites the whole record with Vers 13 at position 1 of
''' MOTE_PAR.CFG, and resets memory with EinstIni so the values seen afterwards come from the file.
''' EinstLaden must then keep MIni1 and VLeitr but return bAllgRoll, MEnde and MWaitA to their
''' defaults. Calls that may show message boxes run through Gui.LaufMit, so the dialogs are answered
''' and their texts collected.
''' </summary>
Public Class EinstTests
    <Fact>
    Public Sub SettingsRoundTripThroughIni()
        Dim s As ModEinst.TSettingsTyp = ModEinst.SettingsLaden()
        s.MainState = False
        s.MainLeft = 123
        s.EVon = New Date(2026, 3, 1)
        s.EBis = New Date(2026, 3, 31)
        s.EGer = 3
        s.EKan(2) = True
        ModEinst.WinSettingsSichern(s)
        ModEinst.AbrufSettingsSichern(s)
        Dim t As ModEinst.TSettingsTyp = ModEinst.SettingsLaden()
        Assert.False(t.MainState)
        Assert.Equal(123S, t.MainLeft)
        Assert.Equal(New Date(2026, 3, 1), t.EVon)
        Assert.Equal(New Date(2026, 3, 31), t.EBis)
        Assert.Equal(3S, t.EGer)
        Assert.True(t.EKan(2))
        Assert.False(t.EKan(1))
    End Sub

    <Fact>
    Public Sub EinstLadenResetsFieldsNewerThanTheFile()
        ModEinst.EinstIni()
        Einst.MEnde = 1
        Einst.bAllgRoll = True
        Einst.VLeitr = "/tmp/leitrechner"
        Einst.MWaitA = 99
        Einst.MIni1 = "&F E1"
        ModEinst.EinstSpeichern()
        ' Das gespeicherte Format als Version 13 zurückschreiben
        Dim sDatei As String = Path.Combine(IniFileUtils.GetConfigFilePath(), "MOTE_PAR.CFG")
        Einst.Vers = 13
        FileOpen(1, sDatei, OpenMode.Binary)
        FilePut(1, Einst, 1)
        FileClose(1)
        ModEinst.EinstIni()
        Assert.True(Gui.LaufMit(Function() ModEinst.EinstLaden()))
        Assert.Equal("&F E1", Einst.MIni1)
        Assert.Equal("/tmp/leitrechner", Einst.VLeitr)
        Assert.False(Einst.bAllgRoll)
        Assert.Equal(0S, Einst.MEnde)
        Assert.Equal(0S, Einst.MWaitA)
    End Sub

    <Fact>
    Public Sub CheckLizenzRefusesGarbledKey()
        Gui.Meldungen.Clear()
        Assert.False(Gui.LaufMit(Function() ModLiz.CheckLizenz("XQ7&kz#pw", False)))
        Assert.Contains("Die Lizenz ist ungültig!", Gui.Meldungen)
    End Sub
End Class
