''' <summary>
''' Einstellungen: shows the fields of ModEinst.Einst that the program reads. OK stores them in
''' MOTE_PAR.CFG and creates missing folders; Abbrechen leaves Einst as it was.
''' </summary>
Friend Class FrmEinst

    ''' <summary>
    ''' Each stored value is brought into what its control offers before it is shown. Ports below 1
    ''' show as 1, MTry is held to 1..99 (0 gives 1, 150 gives 99), MWaitW to 0..3600, and list
    ''' indices outside their lists fall back to entry 0.
    ''' </summary>
    Private Sub FrmEinst_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        ' Eight entries, indices 0 to 7 as in BaudTab, so the list index is the baud index kept in
        ' Einst.DBaud.
        For i = 0 To GerCFG.K_BaudMax
            DBaud.Items.Add(FGerCfg.BaudTab(i) & " Baud")
        Next i
        With Einst
            DPort.Value = Math.Max(1, .DPort)
            DBaud.SelectedIndex = If(.DBaud >= 0 And .DBaud <= GerCFG.K_BaudMax, .DBaud, 0)
            DBlue.Checked = .bDBlue
            MPort.Value = Math.Max(1, .MPort)
            MIni1.Text = .MIni1
            MIni2.Text = .MIni2
            ' MTon 0 pulse, 1 the modem's default, any other value tone
            MTon.SelectedIndex = If(.MTon = 0 Or .MTon = 1, .MTon, 2)
            MAmt.Text = .MAmt
            MTry.Value = Math.Min(Math.Max(1, .MTry), 99)
            MWaitW.Value = Math.Min(Math.Max(0, .MWaitW), 3600)
            MWaitA.Value = .MWaitA
            ' Any MEnde other than 0 shows as the second entry and is saved back as 1.
            MEnde.SelectedIndex = If(.MEnde = 0, 0, 1)
            ATgw.Value = .ATgw
            VDaten.Text = .VDaten
            VExport.Text = .VExport
            VMeldung.Text = .VMeldung
            VAktuell.Text = .VAktuell
            VKunden.Text = .VKunden
            VLeitr.Text = .VLeitr
            Namensgebung.SelectedIndex = If(.Namensgebung >= 0 And .Namensgebung <= 2, .Namensgebung, 0)
            AllgRoll.Checked = .bAllgRoll
        End With
    End Sub

    Private Sub BefOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefOK.Click
        With Einst
            .DPort = CShort(DPort.Value)
            .DBaud = CShort(DBaud.SelectedIndex)
            .bDBlue = DBlue.Checked
            .MPort = CShort(MPort.Value)
            .MIni1 = MIni1.Text
            .MIni2 = MIni2.Text
            ' The third MTon entry is saved as 65535, which Load maps back to index 2.
            .MTon = If(MTon.SelectedIndex = 2, 65535, MTon.SelectedIndex)
            .MAmt = MAmt.Text
            .MTry = CShort(MTry.Value)
            .MWaitW = CShort(MWaitW.Value)
            .MWaitA = CShort(MWaitA.Value)
            .MEnde = CShort(MEnde.SelectedIndex)
            .ATgw = CShort(ATgw.Value)
            .VDaten = VDaten.Text
            .VExport = VExport.Text
            .VMeldung = VMeldung.Text
            .VAktuell = VAktuell.Text
            .VKunden = VKunden.Text
            .VLeitr = VLeitr.Text
            .Namensgebung = CShort(Namensgebung.SelectedIndex)
            .bAllgRoll = AllgRoll.Checked
        End With
        ' Einst is filled before these calls, since the saved settings and the folders are taken
        ' from it.
        EinstSpeichern()
        EinstVerzeichnisse()
        ModLr.LrIni()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub BefAbbrechen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefAbbrechen.Click
        ' DialogResult is not set to OK here, so the caller can tell Abbrechen from OK.
        Close()
    End Sub

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
