' Edits six retrieval periods held in the shared Periode array, each with a day, hour, minute and
' a marked-or-all option. Load copies each entry into one of six rows of text boxes and radio
' buttons, shown blank where the value is -1. FormToPeriode copies the rows back, and
' PeriodeSpeichern then saves them. Field initializers run before InitializeComponent, while the
' designer controls are still Nothing, so InitControls rebuilds every control array and attaches
' the input handlers.
Imports System.ComponentModel

Friend Class FrmPeriode
    Inherits System.Windows.Forms.Form
    '--------------------------------------------------------------------------------
    '   Abrufperioden programmieren
    '--------------------------------------------------------------------------------
    Dim OptMark() As System.Windows.Forms.RadioButton = New RadioButton() {_OptMark_0, _OptMark_1, _OptMark_2, _OptMark_3, _OptMark_4, _OptMark_5}
    Dim OptAlle() As System.Windows.Forms.RadioButton = New RadioButton() {_OptAlle_0, _OptAlle_1, _OptAlle_2, _OptAlle_3, _OptAlle_4, _OptAlle_5}

    Dim Label1() As System.Windows.Forms.Label = New Label() {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5}
    Dim Label2() As System.Windows.Forms.Label = New Label() {_Label2_0, _Label2_1, _Label2_2, _Label2_3, _Label2_4, _Label2_5}
    Dim Label3() As System.Windows.Forms.Label = New Label() {_Label3_0, _Label3_1, _Label3_2, _Label3_3, _Label3_4, _Label3_5}

    Dim Frame1() As System.Windows.Forms.GroupBox = New GroupBox() {_Frame1_0, _Frame1_1, _Frame1_2, _Frame1_3, _Frame1_4, _Frame1_5}
    Dim Frame2() As System.Windows.Forms.GroupBox = New GroupBox() {_Frame2_0, _Frame2_1, _Frame2_2, _Frame2_3, _Frame2_4, _Frame2_5}

    Dim PTag() As System.Windows.Forms.TextBox = New TextBox() {_PTag_0, _PTag_1, _PTag_2, _PTag_3, _PTag_4, _PTag_5}
    Dim PMin() As System.Windows.Forms.TextBox = New TextBox() {_PMin_0, _PMin_1, _PMin_2, _PMin_3, _PMin_4, _PMin_5}
    Dim PStd() As System.Windows.Forms.TextBox = New TextBox() {_PStd_0, _PStd_1, _PStd_2, _PStd_3, _PStd_4, _PStd_5}

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        '   Dieser Aufruf ist für Windows Form-Designer erforderlich.
        InitializeComponent()

        '   Initialisieren Sie alle Komponenten nach dem InitializeComponent()-Aufruf.
        InitControls()

    End Sub

    Private Sub BefAbbrechen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores and saves the periods before configuring FAbruf for a modem retrieval on Einst.MPort
    ''' at FGerCfg.MBaud with no fixed retrieval time. It then shows FrmAbruf modally and closes
    ''' this form once that dialog returns.
    ''' </summary>
    Private Sub BefAbrufen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        FormToPeriode()
        PeriodeSpeichern()
        With FAbruf
            .Initialize()
            .Port = Einst.MPort
            .Baud = FGerCfg.MBaud
            .Modem = True
            .Einzel = False
            .AbrZeit = System.DateTime.MinValue
            .OptZeit = True
        End With
        Call New FrmAbruf().ShowDialog(Me)
        Me.Close()

    End Sub

    Private Sub BefSpeichern_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefSpeichern.Click

        FormToPeriode()
        PeriodeSpeichern()
        Me.Close()

    End Sub

    ''' <summary>
    ''' A stored -1 marks an unset value and is shown as an empty box, not as the text "-1".
    ''' </summary>
    Private Sub FrmPeriode_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        For i = 0 To 5
            With Periode(i)
                PTag(i).Text = ""
                If .Tag <> -1 Then PTag(i).Text = .Tag.ToString
                PStd(i).Text = ""
                If .Std <> -1 Then PStd(i).Text = .Std.ToString
                PMin(i).Text = ""
                If .Min <> -1 Then PMin(i).Text = .Min.ToString

                ' Both buttons are set explicitly, so every row shows exactly one option checked.
                OptAlle(i).Checked = Not .OptMark
                OptMark(i).Checked = .OptMark
            End With
        Next
    End Sub

    Private Sub PMin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' The row index is found from the sender because one handler serves all six minute boxes.
        Dim Index As Short = GetIndexOfSender(PMin, eventSender)

        With PMin(Index)
            Dim nval As Integer = Val(.Text)
            ' Range 0–59. For example, with "6" in the box, typing "7" gives 67, so a backspace is
            ' queued; it removes the character before the caret, normally the one just typed.
            If nval > 59 Then SendKeys.Send("{BS}")
        End With
    End Sub

    Private Sub PMin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim wert As Short = Asc(eventArgs.KeyChar)
        ' Only backspace (8), space (32) and digits 0–9 (48–57) pass. Any other key is turned into
        ' character 0 and marked handled, so it never reaches the box.
        Select Case wert
            Case 8, 32, 48 To 57
            Case Else : wert = 0
        End Select

        eventArgs.KeyChar = Chr(wert)
        If wert = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub PStd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim Index As Short = GetIndexOfSender(PStd, eventSender)

        With PStd(Index)
            Dim nval As Integer = Val(.Text)
            ' Hours are capped at 23 in the same way the minutes are capped at 59.
            If nval > 23 Then SendKeys.Send("{BS}")
        End With
    End Sub

    Private Sub PStd_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim wert As Short = Asc(eventArgs.KeyChar)
        Select Case wert
            Case 8, 32, 48 To 57
            Case Else : wert = 0
        End Select

        eventArgs.KeyChar = Chr(wert)
        If wert = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub PTag_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim Index As Short = GetIndexOfSender(PTag, eventSender)

        With PTag(Index)
            Dim nval As Integer = Val(.Text)
            ' Days are capped at 31 in the same way; no month-length check is made.
            If nval > 31 Then SendKeys.Send("{BS}")
        End With
    End Sub

    Private Sub PTag_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim wert As Short = Asc(eventArgs.KeyChar)
        Select Case wert
            Case 8, 32, 48 To 57
            Case Else : wert = 0
        End Select

        eventArgs.KeyChar = Chr(wert)
        If wert = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub FormToPeriode()
        Dim i As Short
        Dim nval As Integer
        For i = 0 To 5
            With Periode(i)
                nval = Val(PTag(i).Text)
                ' Val returns 0 both for an empty box and for a typed zero. The check for a "0"
                ' character tells them apart, so only a box with no zero becomes -1.
                If nval = 0 And InStr(1, PTag(i).Text, "0") = 0 Then nval = -1
                .Tag = nval

                nval = Val(PStd(i).Text)
                ' A blank hour becomes -1 only when the day is also unset, otherwise 0. For
                ' example, day "3" with a blank hour gives Std = 0, while a blank day with hour
                ' "5" gives Tag = -1 and Std = 5.
                If .Tag = -1 And nval = 0 And InStr(1, PStd(i).Text, "0") = 0 Then nval = -1
                .Std = nval

                nval = Val(PMin(i).Text)
                ' The same cascade applies to minutes: they stay -1 only when the hour resolved to
                ' -1, so blank day, hour "5" and blank minute store Min = 0.
                If .Std = -1 And nval = 0 And InStr(1, PMin(i).Text, "0") = 0 Then nval = -1
                .Min = nval

                .OptMark = OptMark(i).Checked
            End With
        Next
    End Sub

    Private Sub InitControls()
        ' The result of InitThisForm is used as the double-buffering setting for this form.
        DoubleBuffered = InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterParent

        ' These arrays must be rebuilt here, after InitializeComponent, because the field
        ' initializers above captured only Nothing values.
        OptMark = New RadioButton() {_OptMark_0, _OptMark_1, _OptMark_2, _OptMark_3, _OptMark_4, _OptMark_5}
        OptAlle = New RadioButton() {_OptAlle_0, _OptAlle_1, _OptAlle_2, _OptAlle_3, _OptAlle_4, _OptAlle_5}

        Label1 = New Label() {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5}
        Label2 = New Label() {_Label2_0, _Label2_1, _Label2_2, _Label2_3, _Label2_4, _Label2_5}
        Label3 = New Label() {_Label3_0, _Label3_1, _Label3_2, _Label3_3, _Label3_4, _Label3_5}

        Frame1 = New GroupBox() {_Frame1_0, _Frame1_1, _Frame1_2, _Frame1_3, _Frame1_4, _Frame1_5}
        Frame2 = New GroupBox() {_Frame2_0, _Frame2_1, _Frame2_2, _Frame2_3, _Frame2_4, _Frame2_5}

        PTag = New TextBox() {_PTag_0, _PTag_1, _PTag_2, _PTag_3, _PTag_4, _PTag_5}
        PMin = New TextBox() {_PMin_0, _PMin_1, _PMin_2, _PMin_3, _PMin_4, _PMin_5}
        PStd = New TextBox() {_PStd_0, _PStd_1, _PStd_2, _PStd_3, _PStd_4, _PStd_5}

        Dim txt As System.Windows.Forms.TextBox

        ' Handlers are attached here rather than with Handles clauses, because the controls are
        ' reached through the rebuilt arrays. Each box gets a KeyPress filter and a range check.
        For Each txt In PTag
            AddHandler txt.KeyPress, AddressOf PTag_KeyPress
            AddHandler txt.TextChanged, AddressOf PTag_TextChanged
        Next txt

        For Each txt In PMin
            AddHandler txt.KeyPress, AddressOf PMin_KeyPress
            AddHandler txt.TextChanged, AddressOf PMin_TextChanged
        Next txt

        For Each txt In PStd
            AddHandler txt.KeyPress, AddressOf PStd_KeyPress
            AddHandler txt.TextChanged, AddressOf PStd_TextChanged
        Next txt

    End Sub

End Class
