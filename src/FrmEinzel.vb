' Lets the user pick one customer from a searchable list, or create or edit one, and then start a
' single modem retrieval for that customer over a chosen time range. The list wrapper, the label,
' the edit dialog and the retrieval all work through the shared module variable Kunde. The time
' range goes from saved settings into FAbruf.M and the range control on load. When retrieval
' starts, it goes back from the control into FAbruf and the settings. The edit dialog is created
' on first use and reused until it is closed.
Option Strict Off
Option Explicit On

Imports MoTe.MoteKundenListe

Friend Class FrmEinzel
    Inherits System.Windows.Forms.Form
	Private _pMoteKuLi As MoTe.MoteKundenListe.MoTeKuLi = Nothing

    ''' <summary>
    ''' Created on first show and kept until FrmKunEdit_Close sets it back to Nothing, so repeated
    ''' edits reuse one dialog.
    ''' </summary>
    Private _frmKunEdit As FrmKunEdit = Nothing
	Private _ctrlZeitraum As UsrCtrl_Zeitraum

	Private Sub FrmEinzel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        _pMoteKuLi = New MoTeKuLi(lvKuList, Einst.VKunden, "", Nothing, Liz.Anzahl)
        _pMoteKuLi.F_DblClick_Edit = True
        AddHandler lvKuList.SelectedIndexChanged, AddressOf KList_SelectedIndexChanged

        ' The last saved EVon/EBis range fills both FAbruf.M and the range control, so the form
        ' reopens with the previous choice.
        Dim vEin As TSettingsTyp = SettingsLaden()

		With FAbruf
			.M.ZeitBeg = vEin.EVon
			.M.ZeitEnd = vEin.EBis
		End With

		Call _ctrlZeitraum.SetDtFromTo(FAbruf.M.ZeitBeg, FAbruf.M.ZeitEnd)

        ' A valid customer is shown as-is. A missing or invalid one goes through the optNeu path.
        ' The handler is called directly when optNeu is already checked, because setting Checked
        ' to True again raises no change event.
        If Kunde Is Nothing = False Then
            If Kunde.IsValid(False) = True Then
                Me.lblKunde.Text = Kunde.ToText()
                Me.optNeu.Checked = False
            Else
                If Me.optNeu.Checked = True Then
                    Me.OptNeu_CheckedChanged(Me.optNeu, New System.EventArgs())
                Else
                    Me.optNeu.Checked = True
                End If
            End If
        Else
            If Me.optNeu.Checked = True Then
                Me.OptNeu_CheckedChanged(Me.optNeu, New System.EventArgs())
            Else
                Me.optNeu.Checked = True
            End If
        End If

        ' Editing stays off until a list selection yields a customer. Saving and the new option
        ' are hidden, so BefSpeichern_Click cannot be reached through these controls.
        BefEditieren.Enabled = False

        BefSpeichern.Visible = False
        Label9.Visible = False
        optNeu.Visible = False

        FrmKunEdit_BringToFront()

    End Sub

    Private Sub KList_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs)

        BefEditieren.Enabled = False

        ' Deselecting also raises this event; the button then stays disabled and the label keeps
        ' its text.
        If lvKuList.SelectedIndices.Count = 0 Then Return

        Call _pMoteKuLi.GetSelectedItem(True)

        If Kunde Is Nothing = False Then

            Me.lblKunde.Text = Kunde.ToText()
            Me.optNeu.Checked = False

            BefEditieren.Enabled = True

        End If

    End Sub

    Private Sub OptNeu_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNeu.CheckedChanged

        ' Checked is accessed late-bound, which Option Strict Off allows. Only the change to
        ' checked clears the list selection, calls KundeIni and empties the label.
        If eventSender.Checked Then
            lvKuList.SelectedIndices.Clear()
            Call KundeIni()
            Me.lblKunde.Text = ""
        End If

    End Sub

	Private Sub BefEditieren_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefEditieren.Click

		Call _pMoteKuLi.GetSelectedItem(True)
        ' The edit works on a copy, so the table entry stays as it was.
        If Kunde IsNot Nothing Then Kunde = Kunde.Copy()

        bKunNeu = False
        bKunTemp = True

        FrmKunEdit_Show()


    End Sub

	Private Sub BefAbbrechen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefAbbrechen.Click

		' KunTabEntfernen runs only while KunTabIstGeändert is set, and before the edit dialog and
		' this form close.
		If KunTabIstGeändert = True Then Call KunTabEntfernen()

        FrmKunEdit_Close()
		Me.Close()

	End Sub

	Private Sub BefSpeichern_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefSpeichern.Click

		' With Liz.Anzahl 10 and 10 customers, 10 >= 10 blocks adding. Str puts a leading space
		' before positive numbers, giving the gap after "auf".
		If KundenAnzahl >= Liz.Anzahl Then
			MsgBox("Anzahl Kunden ist auf" & Str(Liz.Anzahl) & " begrenzt", MsgBoxStyle.Critical, "Nicht möglich")
			Exit Sub
		End If

        If Kunde.IsValid(True) Then

            bKunNeu = True
        Call _pMoteKuLi.KundenAdd(Kunde)

		End If

	End Sub

	Private Sub BefAbrufen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefAbrufen.Click

        With ModKunden.Kunde
            If .IsValid(True) = False Then Exit Sub
        End With

        ' The user's range is read into FAbruf.M before Initialize, then copied from M into
        ' ZeitBeg and ZeitEnd.
        Call _ctrlZeitraum.GetDtFromTo(FAbruf.M.ZeitBeg, FAbruf.M.ZeitEnd)

        With ModAbruf.FAbruf
            Call .Initialize()

            .Port = ModEinst.Einst.MPort
            .Baud = ModKunden.FGerCfg.MBaud

            .Modem = True
            .Einzel = True
            .AbrZeit = Nothing
            .OptZeit = False

            .ZeitBeg = .M.ZeitBeg
            .ZeitEnd = .M.ZeitEnd
            .KundIdx = KunTab.IndexOf(Kunde)
        End With

        Call _ctrlZeitraum.SetDtFromTo(ModAbruf.FAbruf.M.ZeitBeg, ModAbruf.FAbruf.M.ZeitEnd)

        ' Saving the chosen range lets the next Load start from it.
        Dim vEin As TSettingsTyp = SettingsLaden()
        With vEin
            .EVon = FAbruf.M.ZeitBeg
            .EBis = FAbruf.M.ZeitEnd
        End With
        Call AbrufSettingsSichern(vEin)

        ' The edit dialog is closed before the modal retrieval dialog opens, and this form closes
        ' only after that dialog returns.
        Call FrmKunEdit_Close()

        Using f As New FrmAbruf
            f.ShowDialog(Me)
        End Using

        Me.Close()

    End Sub

    Private Sub FrmKunEdit_Show()
        If _frmKunEdit Is Nothing Then
            _frmKunEdit = New FrmKunEdit
            ' The dialog's list form gets the same Einst.VKunden and Liz.Anzahl arguments as this
            ' form's list.
            _frmKunEdit.FFrmKunden = New FrmKunden(Einst.VKunden, "", Liz.Anzahl)
        End If

        Call _frmKunEdit.ShowDialog()

        ' Kunde is read after the modal dialog returns, so the label shows whatever the dialog
        ' left in it.
        Me.lblKunde.Text = Kunde.ToText()

    End Sub
    Private Sub FrmKunEdit_Close()
        If _frmKunEdit Is Nothing = False Then
            _frmKunEdit.FFrmKunden.Close()
            _frmKunEdit.Close()
        End If

        ' Cleared even when already Nothing, so the next show builds a fresh dialog.
        _frmKunEdit = Nothing
    End Sub

    Private Sub FrmKunEdit_BringToFront()
        If _frmKunEdit Is Nothing = False Then
            _frmKunEdit.BringToFront()
        End If
    End Sub

    Private Sub AddKunde(sender As Object, e As EventArgs) Handles btnNew.Click
        If KundenAnzahl >= Liz.Anzahl Then
            MsgBox("Anzahl Kunden ist auf" & Str(Liz.Anzahl) & " begrenzt", MsgBoxStyle.Critical, "Nicht möglich")
            Exit Sub
        End If

        ' Uses GetSelectedItem(False), unlike the True used elsewhere. After the dialog, the
        ' customer file is written and the list is rebuilt from scratch.
        Call _pMoteKuLi.GetSelectedItem(False)

        bKunNeu = True
        bKunTemp = False

        FrmKunEdit_Show()
        Call KunCsvSpeichern()

        Call lvKuList.Items.Clear()
        Call _pMoteKuLi.UpdateListView(True)

    End Sub

    Private Sub SearchListItem(sender As Object, e As EventArgs) Handles tbSearch.TextChanged
        ' Filters again on every text change.
        _pMoteKuLi.FilterItems(tbSearch.Text)
    End Sub
    
    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterParent

        ' Built in code rather than by the designer. It must exist before Load calls SetDtFromTo,
        ' which is why the constructor runs InitControls.
        _ctrlZeitraum = New UsrCtrl_Zeitraum()
        _ctrlZeitraum.Parent = Panel1
        _ctrlZeitraum.Dock = DockStyle.Fill
		_ctrlZeitraum.BackColor = Color.Transparent
        _ctrlZeitraum.TabIndex = 0

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()

		MyBase.New()

		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()

        InitControls()

		' Initialisierungen nach dem InitializeComponent()-Aufruf erfolgen.


	End Sub
End Class
