' Shows the customer table held in ModKunden in a ListView through a MoTeKuLi helper, and lets the
' user add, edit, delete, mark, filter, print and save customers. InitControls loads the table
' only if ModKunden reports it is not yet loaded, then builds the helper around lvKuList and
' LabAnzahl. Most buttons first call GetSelectedItem, then read ModKunden.Kunde, which holds the
' entry they act on. Adding and editing open one modal FrmKunEdit that the form creates when
' needed and drops on exit. Every exit path closes that editor and sets a DialogResult.
Partial Class FrmKunden
#Region "Windows Form Designer generated code "
	Public Sub New(ByVal sKunPath As String, ByVal sGerFilter As String, ByVal iLizAnzahl As Short)
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        ' These assignments overwrite the field defaults and must come before InitControls, which
        ' loads the table and builds the list with them.
        _sKunPath = sKunPath
		_sGerFilter = sGerFilter
		_iLizAnzahl = iLizAnzahl
        'Add any initialization after the InitializeComponent() call
		InitControls()
	End Sub
    Private _sKunPath As String = ""
    Private _sGerFilter As String = ""
    ''' <summary>
    ''' Caps the number of customers: the value is passed to the loader and the list helper, and
    ''' BefNeu refuses new entries once it is reached.
    ''' </summary>
    Private _iLizAnzahl As Short = 1000

	Private _pMoteKuLi As MoteKundenListe.MoTeKuLi = Nothing
	Public ReadOnly Property FMoteKuLi() As MoteKundenListe.MoTeKuLi
		Get
			' InitControls already assigns _pMoteKuLi, so after construction this getter returns
			' that same instance rather than creating a second one.
			If _pMoteKuLi Is Nothing Then
                _pMoteKuLi = New MoteKundenListe.MoTeKuLi(lvKuList, _sKunPath, _sGerFilter, LabAnzahl, _iLizAnzahl)
			End If
			FMoteKuLi = _pMoteKuLi
		End Get
	End Property
#End Region
    Private _frmKunEdit As FrmKunEdit = Nothing
	''' <summary>
	''' Clicking the form background clears the list selection.
	''' </summary>
	Private Sub FrmKunden_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Click
		lvKuList.SelectedIndices.Clear()
	End Sub
	Private Sub FrmKunden_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Text = "Kundenliste   " & ModKunden.KunUsedDateiName
		FrmKunEdit_BringToFront()
	End Sub
    Private Sub FrmKunden_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' Sort settings are written only if a helper was created.
		If _pMoteKuLi IsNot Nothing Then
            _pMoteKuLi.SetKuLiSortSettings(_pMoteKuLi.GetIniSettingSort())
        End If
    End Sub

    Private Sub BefDrucken_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefDrucken.Click
		_pMoteKuLi.PrintKuLi()
	End Sub
	Private Sub BefSchließen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefSchließen.Click
		' The table is removed only when ModKunden flags it as changed; the OK result is returned
		' either way.
		If ModKunden.KunTabIstGeändert Then
			ModKunden.KunTabEntfernen()
		End If
		_pMoteKuLi.GetSelectedItem(False)
		FrmKunEdit_Close()
		DialogResult = System.Windows.Forms.DialogResult.OK
		Close()
	End Sub
	Private Sub BefAbbrechen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefAbbrechen.Click
		' The changed flag is cleared before the table is removed.
		ModKunden.KunTabIstGeändert = False
		ModKunden.KunTabEntfernen()
		FrmKunEdit_Close()
		DialogResult = System.Windows.Forms.DialogResult.Cancel
		Close()
	End Sub
	Private Sub BefSpeichern_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefSpeichern.Click
		' Writes the table to CSV, then leaves the form the same way as BefSchließen.
		ModKunden.KunCsvSpeichern()
		_pMoteKuLi.GetSelectedItem(False)
		FrmKunEdit_Close()
		DialogResult = System.Windows.Forms.DialogResult.OK
		Close()
	End Sub

	Private Sub BefNeu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefNeu.Click
		' With a limit of 1000 and 1000 customers the message is shown; Str adds a leading space,
		' giving "auf 1000 begrenzt".
		If ModKunden.KunTab.Count < _iLizAnzahl Then
			_pMoteKuLi.GetSelectedItem(False)
			' The flags are set before the modal editor opens, and the call blocks until the
			' editor closes.
			ModKunden.bKunNeu = True
			ModKunden.bKunTemp = False
			FrmKunEdit_Show()
		Else
			MsgBox("Anzahl Kunden ist auf" & Str(_iLizAnzahl) & " begrenzt", MsgBoxStyle.Critical, "Nicht möglich")
		End If
	End Sub
	Private Sub BefEditieren_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefEditieren.Click
		_pMoteKuLi.GetSelectedItem(True)
        ' If ModKunden.Kunde is still Nothing after GetSelectedItem, the button does nothing.
        If ModKunden.Kunde IsNot Nothing Then
			ModKunden.bKunNeu = False
            ModKunden.bKunTemp = False
            FrmKunEdit_Show()
        End If
    End Sub
    Private Sub BefLöschen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefLöschen.Click
        Dim lvItem As System.Windows.Forms.ListViewItem = _pMoteKuLi.GetSelectedItem(True)
        If ModKunden.Kunde Is Nothing Then
        Else
			Dim s As String = "Soll der Kunde '" & ModKunden.Kunde.Name & "' gelöscht werden?"
            Dim antwort As System.Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show(s, "Eintrag löschen", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            ' Only Yes deletes; No and Cancel leave the entry unchanged.
            If antwort = System.Windows.Forms.DialogResult.Yes Then
				_pMoteKuLi.DeleteKunde(lvItem, ModKunden.Kunde)
			End If
		End If
	End Sub
	Private Sub BefMarkAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefMarkAll.Click
        _pMoteKuLi.MarkAllItems(True)
	End Sub

	Private Sub BefMarkNone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefMarkNone.Click
        _pMoteKuLi.MarkAllItems(False)
    End Sub

    Private Sub BefMarkieren_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefMarkieren.Click
		_pMoteKuLi.GetSelectedItem(True)
        If ModKunden.Kunde Is Nothing Then
        Else
            ' Toggles the mark, then refreshes the list so the new state shows.
            ModKunden.Kunde.Mark = Not ModKunden.Kunde.Mark
            _pMoteKuLi.UpdateListView(True)
        End If
    End Sub
	Private Sub InitControls()
		Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' The table is loaded once per session: KunIni runs first, then the CSV is read with the
        ' limit. Later opens reuse the loaded table.
        If ModKunden.KunTabIstGeladen = False Then
            ModKunden.KunIni(_sKunPath)
			ModKunden.KunTabCsvLaden(_iLizAnzahl, _sKunPath)
        End If
        UpdateLanguage()
		_pMoteKuLi = New MoteKundenListe.MoTeKuLi(lvKuList, _sKunPath, _sGerFilter, LabAnzahl, _iLizAnzahl)
		FMoteKuLi.F_DblClick_MarkItem = True
	End Sub
    Public Sub UpdateLanguage()
    End Sub

    Private Sub FrmKunEdit_Show()
		' The editor is created once and reused for each add or edit while this form is open. It
		' gets a reference back to this form.
		If _frmKunEdit Is Nothing Then
			_frmKunEdit = New FrmKunEdit()
			_frmKunEdit.FFrmKunden = Me
		End If
		_frmKunEdit.ShowDialog()

	End Sub
	Private Sub FrmKunEdit_Close()
		If _frmKunEdit IsNot Nothing Then
			_frmKunEdit.Close()
		End If
		' Clearing the reference makes the next FrmKunEdit_Show build a fresh editor.
		_frmKunEdit = Nothing
	End Sub
	Private Sub FrmKunEdit_BringToFront()
		If _frmKunEdit IsNot Nothing Then
			_frmKunEdit.BringToFront()
		End If
	End Sub

	Private Sub SearchListItems(sender As Object, e As EventArgs) Handles tbSearch.TextChanged
		' Runs on every text change, so the list is filtered as the user types.
		_pMoteKuLi.FilterItems(tbSearch.Text)
	End Sub
End Class
