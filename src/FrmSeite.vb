' Page-setup dialog for the printout. On load it shows the stored top and left margins in cm and
' restores the size and spacing lists by index from Einst. OK validates the margins, converts the
' values to twips and checks the page fit with DruckerSeitenTest. It then writes everything back
' into Einst and persists it with EinstSpeichern. While typing, the margin boxes are held to 0–5
' by sending a backspace.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class FrmSeite
    Inherits System.Windows.Forms.Form

    Private Sub BefAbbrechen_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BefAbbrechen.Click
        Close()
    End Sub

    Private Sub BefOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BefOK.Click
        Dim AOben As Single, ALinks As Single, ASize As Short, AAbstand As Single

        If Not (IsNumeric(SOben.Text) And IsNumeric(SLinks.Text)) Then
            MsgBox("Bitte die Ränder als Zahl in cm eingeben", MsgBoxStyle.Exclamation, "Seite einrichten")
            Exit Sub
        End If
        AOben = CSng(SOben.Text)
        ALinks = CSng(SLinks.Text)
        ASize = CShort(VB6.GetItemString(SSize, SSize.SelectedIndex))
        ' The spacing list text is multiplied by 20 and rounded by CShort, so an item of 1.5 gives
        ' 30 twips.
        AAbstand = CShort(CSng(VB6.GetItemString(SAbstand, SAbstand.SelectedIndex)) * 20)

        If DruckerSeitenTest(AOben, ALinks, ASize, AAbstand) = False Then
            ' Answering No leaves the dialog open and nothing in Einst is changed.
            If MsgBox("Ausdruck wird nicht auf eine Seite passen" & vbLf & "Trotzdem speichern", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Seite einrichten") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        With Einst
            .SOben = AOben
            ' Centimetres become twips at 567 per cm, so 2.5 cm gives 1417.5.
            .SObenTwips = AOben * 567
            .SLinks = ALinks
            .SLinksTwips = ALinks * 567
            ' Stores the list index, not the value, because Load restores the selection by index.
            .SSize = SSize.SelectedIndex
            .SSizeDots = ASize
            .SAbstand = SAbstand.SelectedIndex
            .SAbstandTwips = AAbstand
        End With

        EinstSpeichern()

        Close()
    End Sub


    Private Sub FrmSeite_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        SOben.Text = VB6.Format(Einst.SOben, "0.0#")
        SLinks.Text = VB6.Format(Einst.SLinks, "0.0#")
        SSize.SelectedIndex = Einst.SSize
        SAbstand.SelectedIndex = Einst.SAbstand
        ' Handlers are attached only after the stored values are written, so that formatting does
        ' not trigger the range check. Removing first makes sure each is attached only once.
        RemoveHandler SOben.TextChanged, AddressOf SOben_TextChanged
        RemoveHandler SLinks.TextChanged, AddressOf SLinks_TextChanged
        AddHandler SOben.TextChanged, AddressOf SOben_TextChanged
        AddHandler SLinks.TextChanged, AddressOf SLinks_TextChanged
    End Sub
    Private Sub SLinks_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        On Error GoTo err_label
        Dim X As Single
        X = CSng(SLinks.Text)
        If (X < 0) Or (X > 5) Then
            ' The backspace goes to the focused box and deletes the character before the caret.
            ' That raises TextChanged again, so the new text is rechecked.
            SendKeys.Send("{BS}")
            Exit Sub
        End If

        Exit Sub
err_label:
        ' Text that CSng cannot convert also gets a backspace. Resume Next then continues with X
        ' still 0, so the range test passes and the sub exits.
        SendKeys.Send("{BS}")
        Resume Next
    End Sub

    Private Sub SOben_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        On Error GoTo err_label
        Dim X As Single
        X = CSng(SOben.Text)
        If (X < 0) Or (X > 5) Then
            SendKeys.Send("{BS}")
            Exit Sub
        End If

        Exit Sub
err_label:
        SendKeys.Send("{BS}")
        Resume Next
    End Sub

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
