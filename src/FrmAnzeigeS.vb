' Shows a text file one page at a time, using the page offsets and lengths that AnzeigeSDateiLaden
' fills into SeitenTab, and the shared Anzeige record for the file number and page count. Load
' opens the file and shows page 1. The scroll bar reads the chosen page only when scrolling ends.
' Printing closes the file first and reopens it only if printing fails. Closing releases the file
' and saves the form height unless the form is minimized.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FrmAnzeigeS
	Inherits System.Windows.Forms.Form

    Private Sub AScroll_Change(newScrollValue As Integer)
        ASeite.Text = "Seite" + Str(newScrollValue) + " von" + Str(Anzeige.Seitenzahl)
        Seek(Anzeige.File, SeitenTab(newScrollValue).Pos)
        AText.Text = InputString(Anzeige.File, SeitenTab(newScrollValue).Len)
    End Sub

    Private Sub BefDrucken_Click(eventSender As Object, eventArgs As EventArgs) Handles BefDrucken.Click
        ' Ausgaben Anzeige schließen
        On Error GoTo L0
        ' This closes the file handle used for paging before printing and sets the page count to
        ' 0. The FormClosed call to it then does nothing. If printing fails, the error is shown and
        ' the file is opened again, so the pages can still be turned.
        AnzeigeSDateiSchließen()
        DruckeTextDatei(Anzeige.DateiName)
        Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Drucken")
        AnzeigeSDateiLaden()
    End Sub

    Private Sub BefSchließen_Click(eventSender As Object, eventArgs As EventArgs) Handles BefSchließen.Click
		Close()
	End Sub

    Private Sub FrmAnzeigeS_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        AText.Text = ""
        Me.Text = Anzeige.Text
        AnzeigeSDateiLaden()
        ' A page count of 0 means the file is missing or could not be read, so no file is open and
        ' printing and scrolling are disabled.
        If Anzeige.Seitenzahl = 0 Then
            BefDrucken.Enabled = False
            ASeite.Text = "Seite 0 von 0"
            AScroll.Enabled = False
        Else
            ASeite.Text = "Seite 1 von" + Str(Anzeige.Seitenzahl)
            Seek(Anzeige.File, SeitenTab(1).Pos)
            AText.Text = InputString(Anzeige.File, SeitenTab(1).Len)
            ' Maximum is raised by LargeChange - 1 because a scroll bar's Value can reach at most
            ' Maximum - LargeChange + 1. For example, with 5 pages and LargeChange 10, Maximum is
            ' 14 and the highest value is 5.
            AScroll.Maximum = Anzeige.Seitenzahl + AScroll.LargeChange - 1
            AScroll.Value = 1
        End If
    End Sub

    Private Sub FrmAnzeigeS_FormClosed(eventSender As Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        AnzeigeSDateiSchließen()
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            Dim EinstRec As TSettingsTyp = SettingsLaden()
            EinstRec.AnzeigeSHeight = CShort(Me.Height)
            WinSettingsSichern(EinstRec)
        End If
    End Sub

    Private Sub AScroll_Scroll(eventSender As Object, eventArgs As ScrollEventArgs) Handles AScroll.Scroll

        Select Case eventArgs.Type
            ' Only EndScroll reads a page, so dragging the thumb does not reread the file at every
            ' step.
            Case ScrollEventType.EndScroll
                AScroll_Change(eventArgs.NewValue)
        End Select
    End Sub

    Private Sub InitControls()

        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Dim EinstRec As TSettingsTyp = SettingsLaden()
        ' A saved height at or above the work area height is replaced by two thirds of that
        ' height.
        If EinstRec.AnzeigeSHeight < Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Height = EinstRec.AnzeigeSHeight
        Else
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 2 / 3
        End If
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    End Sub
End Class
