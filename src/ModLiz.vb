''' <summary>
''' Validates an encoded license string and records its contents in the shared Lizenz structure.
''' CheckLizenz decodes the string and verifies its trailing XOR check character. It then runs the
''' program, expiry and version checks in that order, and each check reports its own failure by
''' message box. Only when all three pass are the names and flags copied in. Fields are read by
''' position from the comma-separated decoded text through GetKommaValue. SelectLizenzFile lets the
''' user pick a license file, validates it through CheckLizenz without prompting again, and on
''' success stores the encoded text in the INI file.
''' </summary>
Module ModLiz
    Structure LizenzTyp
        Dim sName1 As String
        Dim sName2 As String
        Dim sDauer As String
        ''' <summary>
        ''' After Initialize, bFlag has indices 0 to 5, but GetFlags fills only 1 to 5.
        ''' </summary>
        <VBFixedArray(5)> Dim bFlag() As Boolean 'bFlag(4)=Programmstart sperren
        Dim FileDatum As Date
        Public Sub Initialize()
            ReDim bFlag(5)
        End Sub
    End Structure
    Public Lizenz As LizenzTyp = New LizenzTyp

    Private Function CheckLizenzProgramm(ByRef sLizenz As String) As Boolean
        Dim sProg As String
        ' Initialize reallocates bFlag, so flags left from an earlier check are cleared before a
        ' new check starts.
        Lizenz.Initialize()
        CheckLizenzProgramm = False
        sProg = GetKommaValue(sLizenz, 4)
        ' Either the application title or the assembly name may match, and the comparison ignores
        ' case.
        If sProg.ToUpper = My.Application.Info.Title.ToUpper Or sProg.ToUpper = My.Application.Info.AssemblyName.ToUpper Then
            CheckLizenzProgramm = True
        Else
            MsgBox("Ihre Lizenz gilt nicht für dieses Programm!", MsgBoxStyle.Critical, "Lizenz-Prüfung")
        End If
    End Function

    Private Function CheckLizenzVersion(ByRef sLizenz As String) As Boolean
        Dim sVersion As String

        sVersion = GetKommaValue(sLizenz, 5)
        ' Major comes from characters 2-3 and minor from characters 5-6 of field 5. For example, a
        ' field giving 2 and 5 accepts application 2.3 and any 1.x, but rejects 2.6 and 3.0. A
        ' non-numeric part makes CShort throw, which reaches the Catch in CheckLizenz.
        If CShort(Mid(sVersion, 2, 2)) > My.Application.Info.Version.Major Then
            CheckLizenzVersion = True
        ElseIf CShort(Mid(sVersion, 2, 2)) = My.Application.Info.Version.Major And CShort(Mid(sVersion, 5, 2)) >= My.Application.Info.Version.Minor Then
            CheckLizenzVersion = True
        Else
            MsgBox("Ihre Lizenz gilt nicht für diese Version!", MsgBoxStyle.Critical, "Lizenz-Prüfung")
            CheckLizenzVersion = False
        End If
    End Function

    Private Function CheckLizenzDauer(ByRef sLizenz As String) As Boolean
        Dim sDauer As String
        CheckLizenzDauer = False
        On Error GoTo falsch
        sDauer = GetKommaValue(sLizenz, 6)
        ' This exact text marks an unlimited license and skips date parsing.
        If sDauer = "99.99.9999" Then
            CheckLizenzDauer = True
        Else
            ' Expiry is inclusive, so the license still works on the stated day itself. A date
            ' that cannot be parsed jumps to falsch, and the function returns False.
            If Today > CDate(sDauer) Then
                CheckLizenzDauer = False
                MsgBox("Die Testzeit/Nutzungszeit ist abgelaufen!" & vbLf &
           "Das Programm wird durch den Erwerb einer" & vbLf &
           "unbegrenzten Lizenz wieder lauffähig.", MsgBoxStyle.Critical, "Lizenz-Prüfung")
            Else
                CheckLizenzDauer = True
            End If
        End If
        ' Recorded only when the date parsed or was unlimited, even if the license has expired.
        Lizenz.sDauer = sDauer
        Exit Function

falsch:
        MsgBox("Die Lizenz-Datei ist ungültig!", MsgBoxStyle.Critical, "Lizenz-Prüfung")
        Exit Function
        Resume Next

    End Function

    Private Sub GetFlags(ByRef sLizenz As String)
        Dim i As Short
        Dim s As String
        s = GetKommaValue(sLizenz, 7)
        Lizenz.Initialize()
        ' Characters of field 7 map one to one onto flags 1 to 5. For example, "101" sets flags 1
        ' and 3, and leaves 2, 4 and 5 False because the string is too short.
        For i = 1 To UBound(Lizenz.bFlag)
            If Len(s) >= i Then
                Lizenz.bFlag(i) = Mid(s, i, 1) = "1"
            Else
                Lizenz.bFlag(i) = False
            End If
        Next
    End Sub

    Public Function CheckLizenz(ByVal sLizenzKodiert As String, ByVal bSelect As Boolean) As Boolean
        Try
            Dim sLizenz As String
            Dim i As Short
            sLizenz = ""
            ' A string of one character or less counts as no license, since the check character
            ' needs at least one data character before it.
            If Len(sLizenzKodiert) > 1 Then
                For i = 1 To Len(sLizenzKodiert)
                    ' Mod binds tighter than subtraction, so each character code is lowered by its
                    ' position modulo 5: position 1 by 1, position 5 by 0, position 7 by 2.
                    sLizenz = sLizenz & Chr(Asc(Mid(sLizenzKodiert, i, 1)) - i Mod 5)
                Next
                ' The last decoded character must equal the XOR of all the characters before it.
                If GeneriereBCC(Left(sLizenz, Len(sLizenz) - 1)) = Right(sLizenz, 1) Then
                    If CheckLizenzProgramm(sLizenz) Then
                        If CheckLizenzDauer(sLizenz) Then
                            If CheckLizenzVersion(sLizenz) Then
                                Lizenz.sName1 = (GetKommaValue(sLizenz, 2))
                                Lizenz.sName2 = GetKommaValue(sLizenz, 3)
                                GetFlags(sLizenz)
                                Return (True)
                            End If
                        End If
                    End If
                Else
                    MsgBox("Die Lizenz ist ungültig!", MsgBoxStyle.Critical, "Lizenz-Prüfung")
                End If
            Else
                MsgBox("Keine Lizenz vorhanden, bitte Lizenzdatei auswählen!", MsgBoxStyle.Information, "Lizenz-Prüfung")
            End If
            ' Reached after any failed check. With bSelect, the user gets one chance to pick a
            ' file, which is validated with bSelect False so the prompt does not repeat.
            If bSelect Then
                If SelectLizenzFile() Then Return (True)
            End If
            Return (False)
        Catch ex As Exception
            ' Exceptions are logged and rethrown, so callers must handle them.
            MyLogging.WriteExceptionLog(ex)
            Throw (ex)
        End Try
    End Function


    ''' <summary>
    ''' Select License file and install it (aka SN registry string) if correct
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectLizenzFile() As Boolean 'Datei laden   
        Using OpenDialog As New OpenFileDialog
            Dim sLizenzDatei As String
            Dim sKodiert As String
            Dim sLizenz As String
            Dim sKonfigFileName As String

            OpenDialog.InitialDirectory = PathUtils.GetProgramDataDir()
            OpenDialog.Title = "Mote lizenzieren"
            OpenDialog.Filter = "Lizenzdatei (*.liz)|*.liz"
            OpenDialog.ShowReadOnly = False
            OpenDialog.CheckFileExists = True
            OpenDialog.CheckPathExists = True
            OpenDialog.ReadOnlyChecked = True
            OpenDialog.AutoUpgradeEnabled = False
            If OpenDialog.ShowDialog = DialogResult.OK Then
                sLizenzDatei = OpenDialog.FileName
                ' File number 1 is used directly. The file is read one character at a time so the
                ' encoded text arrives unchanged, line breaks included.
                FileSystem.FileOpen(1, sLizenzDatei, OpenMode.Input)
                sKodiert = ""
                While Not FileSystem.EOF(1)
                    sKodiert = sKodiert & InputString(1, 1)
                End While
                FileSystem.FileClose(1)
                If CheckLizenz(sKodiert, False) Then
                    ' installieren                
                    sKonfigFileName = IniFileUtils.GetIniFileName("MoTe.ini")
                    ' The text is stored still encoded, so a later CheckLizenz can take the SN
                    ' entry as it is.
                    IniFileUtils.WriteConfigString(sKonfigFileName, "MoTe", "SN", sKodiert)
                    MsgBox("Die Lizenzdatei wurde erfolgreich installiert!", MsgBoxStyle.Information)
                    Return (True)
                End If
            End If
        End Using
        Return (False)
    End Function

    Private Function GeneriereBCC(ByRef mstring As String) As String
        Dim i As Short
        Dim bcc As Short

        bcc = 0
        For i = 1 To Len(mstring)
            ' For single-byte characters the codes stay within 0 to 255, so the XOR keeps bcc in
            ' range for Chr.
            bcc = bcc Xor Asc(Mid(mstring, i, 1))
        Next

        GeneriereBCC = Chr(bcc)
    End Function

    Private Function GetKommaValue(ByRef mstring As String, ByRef mNr As Short) As String
        'Ermittelt den Inhalt der Strings, die durch Komma getrennt sind
        'mnr=0 bedeutet das wievielte Komma (=1. gefundenes Komma)
        Dim i As Short
        Dim pos As Short
        Dim Text As String

        GetKommaValue = ""
        Text = mstring
        ' Each pass cuts the text after the next comma and keeps the part before it, so the result
        ' is the mNr-th field counted from 1. For example, "A,B,C" with 2 gives "B". The text
        ' after the last comma is never returned, and asking past the last comma gives "".
        For i = 1 To mNr
            pos = InStr(1, Text, ",")
            If pos Then
                GetKommaValue = Left(Text, pos - 1)
                Text = Right(Text, Len(Text) - pos)
            Else
                GetKommaValue = ""
            End If
        Next
    End Function

End Module
