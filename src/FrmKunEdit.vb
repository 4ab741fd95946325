' A dialog that edits the shared Kunde record. Load fills the EdSr list from SrAnschlTab and the
' EdGer list from FGerCfg. Shown then either resets the fields for a new entry (bKunNeu) or copies
' Kunde into them. EdKanSet shows only the channel boxes that the selected device offers, and it
' runs again whenever that selection changes. Every input reports edits to ValueChanged, which
' enables OK. OK validates the input, writes it into Kunde, passes Kunde to KundenAdd unless
' bKunTemp is set, and returns DialogResult.OK.
Imports VB = Microsoft.VisualBasic
Friend Class FrmKunEdit

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by ValueChanged and reset at the end of Shown, so it is True only after an edit made
    ''' once the fields were filled.
    ''' </summary>
    Private FChanged As Boolean = False

    ''' <summary>
    ''' Assigned by the caller; when bKunTemp is False the OK handler goes through its FMoteKuLi, so
    ''' it must be set before OK is pressed.
    ''' </summary>
    Public FFrmKunden As FrmKunden = Nothing
    ''' <summary>
    ''' Channel check boxes indexed by channel number 0 to 5, built in InitControls.
    ''' </summary>
    Private edKan() As CheckBox

    ''' <summary>
    ''' Setting DialogResult closes the modal dialog without copying any field into Kunde.
    ''' </summary>
    Private Sub BefEdAbbrechen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefEdAbbrechen.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Each failed check shows a message and returns without setting DialogResult, so the dialog
    ''' stays open for correction.
    ''' </summary>
    Private Sub BefEdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefEdOK.Click
        Dim i, j As Short
        Dim bKanJaN As Boolean = False


        If Len(EdTelNr.Text) = 0 Then
            MsgBox("Telefonnummer fehlt", VB.MsgBoxStyle.Critical, "Fehler")
            Exit Sub
        End If
        If EdGer.SelectedIndex = -1 Then
            MsgBox("Gerätewahl fehlt", VB.MsgBoxStyle.Critical, "Fehler")
            Exit Sub
        End If

        ' Fields are written into Kunde before the channel check, so a rejection for having no
        ' channel still leaves these values in Kunde.
        Kunde.Kenn = EdKenn.Text
        Kunde.Name = EdName.Text
        Kunde.TelNr = EdTelNr.Text
        Kunde.Pass = EdPass.Text
        ' The two option buttons map to MIni 1 or 2; Shown maps them back the same way.
        If EdMIni1.Checked Then
            Kunde.MIni = 1
        Else
            Kunde.MIni = 2
        End If
        Kunde.Sr = EdSr.SelectedIndex
        i = EdGer.SelectedIndex
        Kunde.Ger = FGerCfg.GerIndexToName(i)
        ' Index -1 was rejected above, so this branch runs only for an index past the configured
        ' devices, and it always ends at the no-channel message.
        If (i < 0) OrElse (i >= FGerCfg.EGerAnzahl) Then
            For j = 0 To Kunde.Kan.Length - 1 Step 1
                Kunde.Kan(j) = False
            Next j
        Else

            ' Channel 0 plus KanAnzahl further channels are copied; e.g. KanAnzahl 3 copies boxes
            ' 0 to 3 and sets 4 and 5 to False, so Kunde.Kan needs at least six entries.
            For j = 0 To 5 Step 1
                If j <= FGerCfg.EGer(i).KanAnzahl Then
                    'Den Kanal in Kunde eintragen
                    Kunde.Kan(j) = edKan(j).CheckState
                    If Kunde.Kan(j) Then
                        bKanJaN = True
                    End If
                Else
                    Kunde.Kan(j) = False
                End If

            Next j
        End If

        ' At least one channel, box 0 included, must be selected.
        If Not bKanJaN Then
            MsgBox("Kein Kanal gewählt", VB.MsgBoxStyle.Critical, "Fehler")
            Exit Sub
        End If

        ' With bKunTemp set, Kunde is only updated in place and is not passed to KundenAdd.
        If Not bKunTemp Then FFrmKunden.FMoteKuLi.KundenAdd(Kunde)
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' This runs once, when the dialog is first shown, so input survives a message box or a switch
    ''' to another window.
    ''' </summary>
    Private Sub FrmKunEdit_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown

        ' When the index changes, EdSr index 0 lets EdSr_SelectedIndexChanged set the first
        ' caption, and EdGer -1 makes EdKanSet hide every channel box.
        If bKunNeu Then
            KundeIni()
            EdKenn.Text = ""
            EdName.Text = ""
            EdTelNr.Text = ""
            EdPass.Text = "000000"
            EdMIni1.Checked = True
            EdMIni2.Checked = False
            EdSr.SelectedIndex = 0
            EdGer.SelectedIndex = -1
            EdKanSet()
        Else
            ' Without bKunTemp, row KunSel of KunTab is edited; with it, the current Kunde is
            ' shown as it is. If there is no record, the dialog closes and the fields stay empty.
            If Not bKunTemp Then Kunde = KunTab(KunSel)
            If Kunde Is Nothing Then
                Close()
            End If
            If Not Kunde Is Nothing Then
                EdKenn.Text = VB.RTrim(Kunde.Kenn)
                EdName.Text = VB.RTrim(Kunde.Name)
                EdTelNr.Text = VB.RTrim(Kunde.TelNr)
                EdPass.Text = VB.RTrim(Kunde.Pass)
                EdMIni2.Checked = Kunde.MIni = 2
                EdMIni1.Checked = Not EdMIni2.Checked
                EdSr.SelectedIndex = Kunde.Sr
                ' Changing the device index raises EdGer_SelectedIndexChanged, so EdKanSet may run
                ' once before the explicit call.
                EdGer.SelectedIndex = FGerCfg.GerNameToIndex(Kunde.Ger)
                EdKanSet()
            End If
        End If

        EdKenn.Focus()
        ' Filling the controls fires ValueChanged through the handlers from InitControls, so the
        ' flag and OK are reset last, and OK stays disabled until a user edit.
        FChanged = False
        BefEdOK.Enabled = False

    End Sub

    Private Sub FrmKunEdit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Short

        ' Adds eight entries, so SrAnschlTab must hold at least eight; Kunde.Sr stores the
        ' selected index.
        EdSr.Items.Clear()
        For i = 0 To 7
            EdSr.Items.Add(SrAnschlTab(i))

        Next i

        ' The list order follows FGerCfg.EGer, so the selected index also serves as the device
        ' index in OK and EdKanSet.
        EdGer.Items.Clear()
        For i = 0 To FGerCfg.EGerAnzahl - 1
            EdGer.Items.Add(FGerCfg.EGer(i).Name)

        Next i

    End Sub
    Private Sub EdSr_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EdSr.SelectedIndexChanged

        If EdSr.SelectedIndex = 0 Then
            lblPass.Text = "Auslesepasswort"
        Else
            lblPass.Text = "Mux-Passwort"
        End If

    End Sub
    Private Sub EdGer_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EdGer.SelectedIndexChanged

        EdKanSet()

    End Sub

    ''' <summary>
    ''' Reads Kunde.Kan, so Kunde must be set whenever EdGer's selection changes. Every hidden box
    ''' is unchecked, so OK reads False for it.
    ''' </summary>
    Private Sub EdKanSet()
        Dim i, j As Short
        If Not EdGer.SelectedIndex < 0 Then
            j = FGerCfg.EGer(EdGer.SelectedIndex).KanAnzahl

        Else
            j = 0
        End If

        ' With KanAnzahl 2, boxes 1 and 2 show their KurzBez text and boxes 3 to 5 are hidden.
        For i = 1 To 5
            If i <= j Then
                edKan(i).CheckState = If(Kunde.Kan(i), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                edKan(i).Visible = True
                edKan(i).Text = FGerCfg.EKan(EdGer.SelectedIndex, KanNrToAbr(EdGer.SelectedIndex, i)).KurzBez
            Else
                edKan(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                edKan(i).Visible = False
            End If
        Next i

        ' Box 0 ignores KanAnzahl: it and lblSync appear only when the device's channel 0 has a
        ' non-empty Anfrage.
        i = 0
        If Not EdGer.SelectedIndex < 0 Then
            If FGerCfg.EKan(EdGer.SelectedIndex, KanNrToAbr(EdGer.SelectedIndex, i)).Anfrage <> "" Then
                If Kunde.Kan(i) Then
                    edKan(i).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    edKan(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                edKan(i).Visible = True
                lblSync.Visible = True ' Synchronisierung für Kanal 0
                edKan(i).Text = FGerCfg.EKan(EdGer.SelectedIndex, KanNrToAbr(EdGer.SelectedIndex, i)).KurzBez
            Else
                edKan(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                edKan(i).Visible = False
                lblSync.Visible = False
            End If
        Else
            edKan(i).CheckState = System.Windows.Forms.CheckState.Unchecked
            edKan(i).Visible = False
            lblSync.Visible = False ' Synchronisierung entfällt
        End If

    End Sub

    Private Sub EdKenn_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EdKenn.KeyPress

        ' A semicolon becomes code 0 and is marked handled, so it never reaches the box, while
        ' other keys pass unchanged. The three handlers below do the same.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case Asc(";")
                KeyAscii = 0
        End Select

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub EdName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EdName.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case Asc(";")
                KeyAscii = 0
        End Select

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub EdTelNr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EdTelNr.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case Asc(";")
                KeyAscii = 0
        End Select

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    Private Sub EdPass_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EdPass.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case Asc(";")
                KeyAscii = 0
        End Select

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen

        ' Indices 3, 4 and 5 hold _EdKan_4, _EdKan_5 and _EdKan_3, so edKan(i) is not always the
        ' control whose name ends in i.
        edKan = New CheckBox() {_EdKan_0, _EdKan_1, _EdKan_2, _EdKan_4, _EdKan_5, _EdKan_3}
        AddHandler EdKenn.TextChanged, AddressOf ValueChanged
        AddHandler EdName.TextChanged, AddressOf ValueChanged
        AddHandler EdTelNr.TextChanged, AddressOf ValueChanged
        AddHandler EdPass.TextChanged, AddressOf ValueChanged

        AddHandler EdMIni1.CheckedChanged, AddressOf ValueChanged
        AddHandler EdMIni2.CheckedChanged, AddressOf ValueChanged

        AddHandler EdSr.SelectedValueChanged, AddressOf ValueChanged
        AddHandler EdGer.SelectedValueChanged, AddressOf ValueChanged
        For Each ctrl As CheckBox In edKan
            AddHandler ctrl.CheckedChanged, AddressOf ValueChanged
        Next

    End Sub

    Private Sub ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        BefEdOK.Enabled = True
        FChanged = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.

        InitializeComponent()
        ' InitControls needs the controls created by InitializeComponent, so it must run after it.
        InitControls()
    End Sub
End Class
