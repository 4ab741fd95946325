' Holds up to six periodic fetch schedules in the Periode array, loads and saves them as a raw
' binary image of that array in MOTE_ABR.CFG, and turns them into the next fetch order.
' PeriodeLaden fills the array from the file or with defaults, and PeriodeSpeichern writes it
' back. PeriodeNext asks PeriodeAbrZeit for each slot's next due time and fetch window and keeps
' the earliest.
Imports System.IO

Module ModPeriode

    ''' <summary>
    ''' Sizes Periode and bounds every loop over it.
    ''' </summary>
    Public Const K_PeriodeAnzahlMax As Short = 6
    Private C_MoteAbr_CFG As String = Path.Combine(IniFileUtils.GetConfigFilePath(), "MOTE_ABR.CFG")
    '-------------------------------------------------------------------------------
    Structure PeriodeTyp
        ''' <summary>(0 ... 99) Kalender</summary>
        Dim Tag As Short
        ''' <summary>( 0 ... 23)</summary>
        Dim Std As Short
        ''' <summary>( 0 ... 59)</summary>
        Dim Min As Short
        Dim OptMark As Boolean
    End Structure
    ''' <summary>
    ''' Periodischer Abruf
    ''' </summary>
    Public Periode(K_PeriodeAnzahlMax - 1) As PeriodeTyp
    '--------------------------------------------------------------------------------------
    Sub PeriodeIni()
        Dim Index As Short

        For Index = 0 To K_PeriodeAnzahlMax - 1
            With Periode(Index)
                ' A slot with -1 in all three fields is disabled, which PeriodeAbrZeit maps to
                ' interval N.
                .Tag = -1 : .Std = -1 : .Min = -1 : .OptMark = True
            End With
        Next
    End Sub
    '--------------------------------------------------------------------------------------
    Sub PeriodeLaden()
        Dim AF As Short = FreeFile()
        Try
            If FileExist(C_MoteAbr_CFG) Then
                FileOpen(AF, C_MoteAbr_CFG, OpenMode.Binary, OpenAccess.Read)
                ' FileGet fills the existing array from the file, so the file must have the layout
                ' that FilePut writes in PeriodeSpeichern.
                FileGet(AF, Periode)
            Else
                PeriodeIni()
            End If

        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            ' Cancel ends the whole program via End, while OK falls through to resetting every
            ' slot, so no partly read data is kept.
            If MsgBox("Datei MOTE_ABR.CFG ist fehlerhaft." & vbLf &
                      "Bitte Angaben für periodischen Abruf prüfen.",
                      MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel, "Default-Einstellung") = MsgBoxResult.Cancel Then End
            PeriodeIni()
        Finally
            FileClose(AF)
        End Try
    End Sub
    '--------------------------------------------------------------------------------------
    Sub PeriodeSpeichern()
        Dim AF As Short = FreeFile()
        Try
            FileOpen(AF, C_MoteAbr_CFG, OpenMode.Binary, OpenAccess.Write)
            FilePut(AF, Periode)
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            MsgBox("Datei MOTE_ABR.CFG konnte nicht gespeichert werden", MsgBoxStyle.Exclamation)
        Finally
            FileClose(AF)
        End Try
    End Sub
    '--------------------------------------------------------------------------------------
    Private Function PeriodeAbrZeit(ByRef Index As Short, ByRef AbrAuftrag As AbrAuftragTyp) As Date
        Dim ZeitBeg, ZeitEnd As Date
        Dim ZeitNow As Date = Now
        Dim Intervall As Char
        With Periode(Index)
            ' The fields are tested in the order Tag, Std, Min, so the coarsest field that is set
            ' picks the interval. In the monthly and daily cases Std and Min must also be valid,
            ' because New Date rejects -1.
            If .Tag <> -1 Then
                Intervall = "M"
                ' A Tag past the end of a month means its last day, so Tag=31 falls on 30 April.
                ZeitEnd = New Date(ZeitNow.Year, ZeitNow.Month, 1, .Std, .Min, 0)
                ' For example, at 15 March 10:00 with Tag=10 and 06:00, 10 March 06:00 has passed,
                ' so the end moves to 10 April 06:00.
                If ZeitEnd.AddDays(Math.Min(.Tag, Date.DaysInMonth(ZeitEnd.Year, ZeitEnd.Month)) - 1) < ZeitNow Then ZeitEnd = ZeitEnd.AddMonths(1)
                ZeitEnd = ZeitEnd.AddDays(Math.Min(.Tag, Date.DaysInMonth(ZeitEnd.Year, ZeitEnd.Month)) - 1)
                ZeitBeg = ZeitEnd.AddMonths(-1)
                ' The begin is midnight on the first day of the month before the end, which is 1
                ' March 00:00 in the example above.
                ZeitBeg = New Date(ZeitBeg.Year, ZeitBeg.Month, 1)
            ElseIf .Std <> -1 Then
                Intervall = "T"
                ZeitEnd = New Date(ZeitNow.Year, ZeitNow.Month, ZeitNow.Day, .Std, .Min, 0)
                If ZeitEnd < ZeitNow Then ZeitEnd = ZeitEnd.AddDays(1)
                ' In the daily case the end is today or tomorrow at Std:Min, and the window covers
                ' the two days before it.
                ZeitBeg = ZeitEnd.AddDays(-2)
            ElseIf .Min <> -1 Then
                Intervall = "H"
                ZeitEnd = New Date(ZeitNow.Year, ZeitNow.Month, ZeitNow.Day, ZeitNow.Hour, .Min, 0)
                If ZeitEnd < ZeitNow Then ZeitEnd = ZeitEnd.AddHours(1)
                ' For example, at 10:40 with Min=30 the end is 11:30 and the begin is 10:30 on the
                ' previous day.
                ZeitBeg = ZeitEnd.AddDays(-1)
            Else
                Intervall = "N"
                ' MinValue tells PeriodeNext that the slot is disabled.
                ZeitEnd = Date.MinValue
                ZeitBeg = Date.MinValue
            End If
            AbrAuftrag.OptMark = .OptMark
            AbrAuftrag.OptZeit = True
            AbrAuftrag.Intervall = Intervall
            AbrAuftrag.ZeitBeg = ZeitBeg
            AbrAuftrag.ZeitEnd = ZeitEnd
            AbrAuftrag.AbrZeit = ZeitEnd
        End With
        Return ZeitEnd
    End Function
    '--------------------------------------------------------------------------------------
    ''' <summary>
    ''' Liefert den nächsten Periodischen Abruf
    ''' </summary>
    ''' <returns>Abrufauftrag</returns>
    Function PeriodeNext() As AbrAuftragTyp
        Dim ZeitNext As Date = Date.MinValue
        Dim PeriodeAbr, AbrNext As AbrAuftragTyp
        Dim Index As Short

        PeriodeAbr = New AbrAuftragTyp : AbrNext = New AbrAuftragTyp
        For Index = 0 To K_PeriodeAnzahlMax - 1
            ' Until some slot yields a time, each result overwrites AbrNext, so when every slot is
            ' disabled the order from the last slot is returned, with interval N and MinValue
            ' times.
            If ZeitNext = Date.MinValue Then
                ZeitNext = PeriodeAbrZeit(Index, AbrNext)
            Else
                Dim ZeitAbr As Date = PeriodeAbrZeit(Index, PeriodeAbr)
                ' The strict less-than keeps the lower index when two times are equal.
                If (ZeitAbr > Date.MinValue) And (ZeitAbr < ZeitNext) Then
                    AbrNext = PeriodeAbr
                    ZeitNext = ZeitAbr
                End If
            End If
        Next Index
        Return AbrNext
    End Function

End Module
