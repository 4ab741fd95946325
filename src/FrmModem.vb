''' <summary>
''' Lets the user choose a date range, a marked-only or all option, and immediate or scheduled
''' retrieval, then configures the shared ModAbruf.FAbruf for a modem retrieval and shows FrmAbruf
''' modally. On load, the range comes from saved settings and the immediate/scheduled choice from
''' ModAbruf.SofortZeitgesteuert. On confirm, the range is written back to settings before FrmAbruf
''' opens. _ctrlZeitraum exists only after InitControls runs, so that call must precede Load and the
''' retrieve button.
''' </summary>
Friend Class FrmModem
    Inherits System.Windows.Forms.Form
    Private _ctrlZeitraum As Mote.UsrCtrl_Zeitraum


    Private Sub BefAbbrechen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefAbbrechen.Click
        Close()
    End Sub

    Private Sub BefAbrufen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefAbrufen.Click
        'Read text into dates.
        _ctrlZeitraum.GetDtFromTo(ModAbruf.FAbruf.M.ZeitBeg, ModAbruf.FAbruf.M.ZeitEnd)

        If OptZeit.Checked Then
            ModAbruf.SofortZeitgesteuert = 1
        Else
            ModAbruf.SofortZeitgesteuert = 0
        End If

        ' Immediate mode keeps the current time. Scheduled mode joins the date picker's date with
        ' the time picker's hour and minute and drops seconds, so a time of 06:10:45 becomes
        ' 06:10:00 on the picked day.
        Dim ty As Date = Now
        If OptZeit.Checked Then
            ty = dtpZeitD.Value.Date
            ty = ty.AddHours(dtpZeitZ.Value.Hour)
            ty = ty.AddMinutes(dtpZeitZ.Value.Minute)
        End If

        'Set all variables.
        With ModAbruf.FAbruf
            .Initialize()
            .Port = ModEinst.Einst.MPort
            .Baud = ModKunden.FGerCfg.MBaud
            .Modem = True
            .Einzel = False
            .AbrZeit = Nothing
            .OptZeit = True

            .M.OptMark = OptMark.Checked
            .M.OptZeit = OptZeit.Checked
            .M.Intervall = "E"
            .M.AbrZeit = ty

            .ZeitBeg = .M.ZeitBeg
            .ZeitEnd = .M.ZeitEnd
        End With

        ' Only EVon and EBis change before saving, so the other loaded values are written back as
        ' read.
        Dim FSet As ModEinst.TSettingsTyp = ModEinst.SettingsLaden()
        With FSet
            .EVon = ModAbruf.FAbruf.M.ZeitBeg
            .EBis = ModAbruf.FAbruf.M.ZeitEnd
        End With

        ModEinst.AbrufSettingsSichern(FSet)

        ' The retrieval form runs modally and is disposed; this form closes once it returns.
        Using a As New FrmAbruf
            a.ShowDialog(Me)
        End Using

        Close()
    End Sub

    Private Sub OptSofort_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSofort.CheckedChanged
        ' eventSender is late-bound as Object; acting only when Checked is true means the button
        ' being cleared is ignored.
        If eventSender.Checked Then _
            AZeitW.Visible = False
    End Sub

    Private Sub OptZeit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptZeit.CheckedChanged
        If eventSender.Checked Then _
            AZeitW.Visible = True
    End Sub

    Private Sub FrmModem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim FSet As ModEinst.TSettingsTyp = ModEinst.SettingsLaden()

        With ModAbruf.FAbruf.M
            .ZeitBeg = FSet.EVon
            .ZeitEnd = FSet.EBis
            .OptMark = True
        End With
        _ctrlZeitraum.SetDtFromTo(ModAbruf.FAbruf.M.ZeitBeg, ModAbruf.FAbruf.M.ZeitEnd)


        ' SofortZeitgesteuert 1 maps to True (scheduled), 0 to False.
        ModAbruf.FAbruf.M.OptZeit = CBool(ModAbruf.SofortZeitgesteuert)
        OptAlle.Checked = Not ModAbruf.FAbruf.M.OptMark
        OptMark.Checked = ModAbruf.FAbruf.M.OptMark
        OptSofort.Checked = Not ModAbruf.FAbruf.M.OptZeit
        OptZeit.Checked = ModAbruf.FAbruf.M.OptZeit

        Dim tyAbrZeit As Date = ModAbruf.FAbruf.M.AbrZeit
        ' With no stored retrieval time, the default is 06:10 on the first day of the current
        ' month.
        If ModAbruf.FAbruf.M.AbrZeit = Nothing Then
            tyAbrZeit = New Date(Now.Year, Now.Month, 1, 6, 10, 0)
        End If

        AZeitW.Visible = (ModAbruf.SofortZeitgesteuert = 1)
        dtpZeitD.Value = tyAbrZeit.Date
        dtpZeitZ.Value = tyAbrZeit

    End Sub
    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterParent

        ' Created in code and docked to fill Panel1.
        _ctrlZeitraum = New Mote.UsrCtrl_Zeitraum

        _ctrlZeitraum.Parent = Me.Panel1
        _ctrlZeitraum.Dock = DockStyle.Fill
        _ctrlZeitraum.BackColor = System.Drawing.Color.Transparent
        _ctrlZeitraum.TabIndex = 0

    End Sub
End Class
