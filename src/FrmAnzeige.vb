' Shows a text file named by Anzeige.DateiName line by line in the list AList, captioned with
' Anzeige.Text, and offers printing, deleting or closing. The constructor sizes the form from the
' stored settings, Load then fills the list, and FormClosed writes the current height back so the
' next window opens at the same size.
Imports MoTe.ModAnzeige

Friend Class FrmAnzeige

    Private Sub BefDrucken_Click(eventSender As Object, eventArgs As EventArgs) Handles BefDrucken.Click
        '-------------------------------------------------------------------
        'Aufgabe....: Druckt die Anzeige aus
        '-------------------------------------------------------------------
        If MsgBox("Wird ausgedruckt", vbOKCancel + vbInformation, "Drucken") = vbOK Then
            DruckeTextDatei(Anzeige.DateiName)
        End If

    End Sub
	
	Private Sub BefLöschen_Click(eventSender As Object, eventArgs As EventArgs) Handles BefLöschen.Click
        '-------------------------------------------------------------------
        'Aufgabe....: Löscht die Datei
        '-------------------------------------------------------------------
        Dim NewFile As String
        Dim UPos As Short

        If MsgBox(Anzeige.DateiName & " wird gelöscht", vbOKCancel + vbInformation, "Datei löschen") <> vbOK Then Exit Sub

        On Error GoTo Err_

        ' UPos is the name length, used to check for a three-letter extension: for "LOG.TXT" (7
        ' characters), character 4 is ".", so the file is renamed to Left(…, 4) & "BAK" =
        ' "LOG.BAK".
        UPos = Len(Anzeige.DateiName)

        If (UPos > 4) And (Mid(Anzeige.DateiName, UPos - 3, 1) = ".") Then

            NewFile = Strings.Left(Anzeige.DateiName, UPos - 3) & "BAK"
            ' An older backup with that name is deleted first so that Rename does not find its
            ' target already present.
            If ModBib.FileExist(NewFile) Then Kill(NewFile)
            Rename(Anzeige.DateiName, NewFile)

        Else
            ' Names without a three-letter extension are deleted outright instead of kept as a
            ' backup.
            Kill(Anzeige.DateiName)
        End If

        ' The form closes only after a successful delete or rename; on an error the message is
        ' shown and the form stays open.
        Close()
        Exit Sub
Err_:
        MsgBox("Fehler beim Löschen aufgetreten", MsgBoxStyle.Exclamation, "Datei löschen")
        Exit Sub
        Resume Next
    End Sub

    Private Sub BefSchließen_Click(eventSender As Object, eventArgs As EventArgs) Handles BefSchließen.Click
        Close()
    End Sub
	
    Private Sub FrmAnzeige_Click(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Click
        '-------------------------------------------------------------------
        'Aufgabe....: Legt die Markierung auf einen festen Wert
        '-------------------------------------------------------------------
        'Markierung wieder aufheben
        AList.SelectedIndex = -1

    End Sub
	
    Private Sub FrmAnzeige_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------
        'Aufgabe....: Stellt den Inhalt der Datei dar.
        '-------------------------------------------------------------------
        Dim Datei As Short
        Dim Text As String
        Dim i, k As Short
        Dim j As Integer

        Me.Text = Anzeige.Text
        ' i holds the index of the last item added, so starting at -1 gives the first line index
        ' 0.
        j = 0 : i = -1

        ' For a missing file the list stays empty and the print and delete buttons are disabled.
        If Not ModBib.FileExist(Anzeige.DateiName) Then
            BefDrucken.Enabled = False
            BefLöschen.Enabled = False
        Else
            Datei = FreeFile()
            On Error GoTo Err_
            FileOpen(Datei, Anzeige.DateiName, OpenMode.Input)

            Do While Not EOF(Datei)
                Text = LineInput(Datei)

                ' A line that starts with a form feed becomes two items: a row of 65 dots as a
                ' page separator, then the rest of the line. "\fPage 2" gives the dots and "Page
                ' 2", and i grows by 2.
                If Strings.Left(Text, 1) = vbFormFeed Then
                    AList.Items.Add(New String("."c, 65))
                    i = i + 1
                    k = Len(Text)
                    Text = Strings.Right(Text, k - 1)
                    AList.Items.Add(Text)
                    i = i + 1
                Else
                    AList.Items.Add(Text)
                    i = i + 1
                End If
            Loop
            FileClose(Datei)
            ' With EndPos set, the last line is selected, which scrolls the list to the end; for
            ' an empty file i is still -1, so nothing is selected.
            AList.SelectedIndex = If(Anzeige.EndPos, i, -1)
        End If
        Exit Sub
Err_:
        FileClose(Datei)
        MsgBox("Fehler beim Einlesen von" & vbLf & Anzeige.DateiName, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Datei laden")
        Exit Sub
        Resume Next
    End Sub
	
	Private Sub FrmAnzeige_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles MyBase.FormClosed
		
		Dim EinstRec As TSettingsTyp
		
		' A minimized window's height is not saved.
		If Me.WindowState = FormWindowState.Minimized Then Exit Sub
		
		' The whole settings record is loaded so that only AnzeigeHeight changes when it is
		' written back.
		EinstRec = SettingsLaden
		With EinstRec
		
            .AnzeigeHeight = Me.Height
            WinSettingsSichern(EinstRec)

		End With
	End Sub

    Private Sub InitControls()

        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

        Dim EinstRec As TSettingsTyp
        EinstRec = ModEinst.SettingsLaden
        ' The stored height is used only while it is below the working-area height; otherwise two
        ' thirds are taken, e.g. 600 for a working area of 900.
        If EinstRec.AnzeigeHeight < Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Height = EinstRec.AnzeigeHeight
        Else
            Me.Height = CInt(Screen.PrimaryScreen.WorkingArea.Height * 2 / 3)
        End If
        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        ' Runs after InitializeComponent so that its height and start position replace the
        ' designer values.
        InitControls()
    End Sub
End Class
