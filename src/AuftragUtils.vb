''' <summary>
''' The text form in which an AuftragTyp record crosses to MOTE_DLL and MOTE_ASW and comes back:
''' Name=Wert pairs in the field order of the record, each ended by ";". In a value, "%", ";" and
''' every character below a space are written as "%" and two hex digits, e.g. Chr(0) as "%00".
''' </summary>
Public Class AuftragUtils
    ''' <summary>
    ''' Each field goes through Feld, so the result reads like "LenQuelle=5;Quelle=abc;..." with one
    ''' pair per field. SetAuftragData matches pairs by name, so a field added here also needs a
    ''' Case there to come back.
    ''' </summary>
    Public Shared Function GetAuftragData(ByVal A As ModAuswert_AuftragTyp.AuftragTyp) As String
        Dim sb As New System.Text.StringBuilder()
        With A
            Feld(sb, "LenQuelle", .LenQuelle)
            Feld(sb, "Quelle", .Quelle)
            Feld(sb, "LenZiel", .LenZiel)
            Feld(sb, "Ziel", .Ziel)
            Feld(sb, "GerName", .GerName)
            Feld(sb, "EOS1", .EOS1)
            Feld(sb, "GerTypNr", .GerTypNr)
            Feld(sb, "KanNr", .KanNr)
            Feld(sb, "LenKanDatenNr", .LenKanDatenNr)
            Feld(sb, "KanDatenNr", .KanDatenNr)
            Feld(sb, "LenKanName", .LenKanName)
            Feld(sb, "KanName", .KanName)
            Feld(sb, "Fehler", .Fehler)
            Feld(sb, "LenFehlerText", .LenFehlerText)
            Feld(sb, "FehlerText", .FehlerText)
            Feld(sb, "LenVersorger", .LenVersorger)
            Feld(sb, "Versorger", .Versorger)
            Feld(sb, "KanalIndexAuswertung", .KanalIndexAuswertung)
        End With
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Fields missing from the text keep their value.
    ''' </summary>
    Public Shared Sub SetAuftragData(ByVal sData As String, ByRef A As ModAuswert_AuftragTyp.AuftragTyp)
        ' Splitting on ";" works because Feld escapes every ";" inside a value. The final ";"
        ' leaves an empty last piece.
        For Each sPaar As String In sData.Split(";"c)
            Dim i As Integer = sPaar.IndexOf("="c)
            ' IndexOf gives -1 for a piece without "=" and 0 for an empty name, so both are
            ' skipped, and so is the empty last piece.
            If i < 1 Then Continue For
            ' Only the first "=" separates name and value; Feld does not escape "=", so later ones
            ' stay in the value.
            Dim s As String = Dekodieren(sPaar.Substring(i + 1))
            With A
                ' Unknown names change nothing. A value that is no number makes CShort throw, and
                ' the fields set before it stay changed.
                Select Case sPaar.Substring(0, i)
                    Case "LenQuelle" : .LenQuelle = CShort(s)
                    Case "Quelle" : .Quelle = s
                    Case "LenZiel" : .LenZiel = CShort(s)
                    Case "Ziel" : .Ziel = s
                    Case "GerName" : .GerName = s
                    Case "EOS1" : .EOS1 = CShort(s)
                    Case "GerTypNr" : .GerTypNr = CShort(s)
                    Case "KanNr" : .KanNr = CShort(s)
                    Case "LenKanDatenNr" : .LenKanDatenNr = CShort(s)
                    Case "KanDatenNr" : .KanDatenNr = s
                    Case "LenKanName" : .LenKanName = CShort(s)
                    Case "KanName" : .KanName = s
                    Case "Fehler" : .Fehler = CShort(s)
                    Case "LenFehlerText" : .LenFehlerText = CShort(s)
                    Case "FehlerText" : .FehlerText = s
                    Case "LenVersorger" : .LenVersorger = CShort(s)
                    Case "Versorger" : .Versorger = s
                    Case "KanalIndexAuswertung" : .KanalIndexAuswertung = CShort(s)
                End Select
            End With
        Next
    End Sub

    Private Shared Sub Feld(ByVal sb As System.Text.StringBuilder, ByVal sName As String, ByVal oWert As Object)
        sb.Append(sName).Append("="c)
        For Each c As Char In If(oWert Is Nothing, "", oWert.ToString())
            ' Examples: Chr(9) becomes "%09", ";" becomes "%3B" and "%" becomes "%25". Every
            ' escaped character is below &H3C, so two hex digits suffice.
            If c < " "c OrElse c = "%"c OrElse c = ";"c Then
                sb.Append("%"c).Append(AscW(c).ToString("X2"))
            Else
                sb.Append(c)
            End If
        Next
        sb.Append(";"c)
    End Sub

    Private Shared Function Dekodieren(ByVal s As String) As String
        Dim sb As New System.Text.StringBuilder()
        Dim i As Integer = 0
        While i < s.Length
            ' A "%" needs two characters after it to be decoded; nearer the end it is copied as it
            ' stands. Non-hex digits after it make Convert.ToInt32 throw.
            If s(i) = "%"c AndAlso i + 2 < s.Length Then
                sb.Append(ChrW(Convert.ToInt32(s.Substring(i + 1, 2), 16)))
                i += 3
            Else
                sb.Append(s(i))
                i += 1
            End If
        End While
        Return sb.ToString()
    End Function
End Class
