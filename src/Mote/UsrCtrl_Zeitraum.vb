' Holds a date range in two pickers: a button presets it, SetDtFromTo loads a range, and
' GetDtFromTo returns it, swapped after an error message if the start lies after the end.
Namespace Global.MoTe
Public Class UsrCtrl_Zeitraum

    Private Sub CmdDatumInit_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmdDatumInit.Click
        Dim Dt As DateTime

        ' Stepping back a month first means on 15 March the start becomes 1 February, and in
        ' January it rolls back to December of the prior year.
        Dt = Now.AddMonths(-1)
        ' Zeitraum vom bis Standardwerte setzen

        dtpZeitBeg.Value = New DateTime(Year(Dt), Month(Dt), 1)
        dtpZeitEnd.Value = Today
    End Sub

    Public Sub GetDtFromTo(ByRef dtFrom As DateTime, ByRef dtTo As DateTime)
        dtFrom = dtpZeitBeg.Value.Date
        dtTo = dtpZeitEnd.Value.Date

        If DateValue(dtpZeitBeg.Value.Date) > DateValue(dtpZeitEnd.Value.Date) Then
            MsgBox("Zeitraum ist fehlerhaft", MsgBoxStyle.Critical, "Fehler")
            dtFrom = dtpZeitEnd.Value.Date
            dtTo = dtpZeitBeg.Value.Date
        End If
    End Sub

    Public Sub SetDtFromTo(dtFrom As DateTime, dtTo As DateTime)
        dtpZeitBeg.Value = dtFrom.Date
        dtpZeitEnd.Value = dtTo.Date
    End Sub

End Class
End Namespace
