''' <summary>
''' Exchanges delivery-rate data with another program through three files in the Einst.VLeitr
''' directory. LrIni must run first, because the other routines use the paths it builds. LrNeuData
''' appends a file path to the new-data file, and LrStatus overwrites the status file with the
''' running state and FAbruf.AbrZeit. LrAbruf reads a one-line request file into FAbruf.L and then
''' deletes it.
''' </summary>
Module ModLr
    ' Ablage der Lieferraten-Daten auf Diskette für Dynaloq
    Private sFileNeuData As String
    Private sFileStatus As String
    Private sFileAbruf As String
    Private Const ksFileNeuData As String = "NEUDATA.TLR"
    Private Const ksFileStatus As String = "STATUS.TLR"
    Private Const ksFileAbruf As String = "ABRUF.TLR"

    Public Sub LrIni()
        sFileNeuData = System.IO.Path.Combine(Einst.VLeitr, ksFileNeuData)
        sFileStatus = System.IO.Path.Combine(Einst.VLeitr, ksFileStatus)
        sFileAbruf = System.IO.Path.Combine(Einst.VLeitr, ksFileAbruf)
    End Sub

    Public Function LrNeuData(ByRef PfadDatei As String) As Boolean
        Dim i As Short

        LrNeuData = False
        i = FreeFile()
        Try
            ' Appends when the file exists, so earlier entries are kept until the other side
            ' consumes them.
            If FileExist(sFileNeuData) Then
                FileOpen(i, sFileNeuData, OpenMode.Append)
            Else
                FileOpen(i, sFileNeuData, OpenMode.Output)
            End If
            PrintLine(i, PfadDatei)
            LrNeuData = True
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            LrNeuData = False
        Finally
            FileClose(i)
        End Try
    End Function

    'Ablage Status Auto/Man 
    Public Sub LrStatus(ByRef AbrufLaeuft As Boolean)
        Dim fHandle As Short
        Dim k As Short

        fHandle = FreeFile()
        Try
            ' Up to three attempts are made to open the file, for example while another process
            ' briefly holds it. After three failures the routine returns without writing.
            For k = 0 To 2
                Try
                    FileOpen(fHandle, sFileStatus, OpenMode.Output)
                    ' The line reads flag;day/month/year;hours:minutes, with flag 1 while a
                    ' retrieval is running. The "/" in the format becomes the current culture's
                    ' date separator.
                    PrintLine(fHandle, If(AbrufLaeuft, "1", "0") & ";" & FAbruf.AbrZeit.ToString("dd/MM/yyyy") & ";" & FAbruf.AbrZeit.ToString("HH:mm"))
                    ' Leaving here still runs the Finally block, which closes the file.
                    Exit Sub
                Catch ex As Exception
                    ' Closed again, so the next attempt can open the same number.
                    FileClose(fHandle)
                    MyLogging.WriteExceptionLog(ex)
                    Delay(0.1)
                End Try
            Next
        Finally
            FileClose(fHandle)
        End Try
    End Sub
    Public Function LrAbruf() As Boolean
        Dim i As Short
        Dim s As String
        Dim Abr As AbrAuftragTyp

        i = FreeFile()

        Try
            If FileExist(sFileAbruf) Then
                FileOpen(i, sFileAbruf, OpenMode.Input)
                s = LineInput(i)
                ' The fields sit in fixed columns: character 1 is the mark type, 3-12 and 14-23
                ' are the start and end dates, 25 is the runtime option, and 27-36 and 38-47 are
                ' the retrieval date and time.
                Abr.OptMark = Left(s, 1) <> "A"          'Marker setzen
                Abr.ZeitBeg = DateValue(Mid(s, 3, 10))
                Abr.ZeitEnd = DateValue(Mid(s, 14, 10))
                Abr.OptZeit = Mid(s, 25, 1) = "U"        'Laufzeit
                ' Date and time are added as OLE automation values, so the whole-day part comes
                ' from the date and the fraction from the time.
                Abr.AbrZeit = Date.FromOADate(DateValue(Mid(s, 27, 10)).ToOADate + TimeValue(Mid(s, 38, 10)).ToOADate)
                Abr.Intervall = "L"
                FAbruf.L = Abr
                FileClose(i)
                ' The file is closed first because an open file cannot be deleted. Deleting it
                ' means each request is read only once. If parsing throws, the file stays and
                ' False is returned.
                Kill(sFileAbruf)
                Return (True)
            End If
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
        Finally
            FileClose(i)
        End Try
        Return (False)
    End Function
End Module
