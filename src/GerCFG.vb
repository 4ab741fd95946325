Imports System.IO

''' <summary>
''' The device catalogue: baud rates, devices and their channels, read from MOTE_GER.CSV beside the
''' program. A missing or broken file leaves LadenOk False.
''' </summary>
Public Class GerCFG
    ''' <summary>
    ''' Channel arrays run from 0 to K_KanMax, eight channels per device; the baud tables run from 0
    ''' to K_BaudMax, eight slots.
    ''' </summary>
    Public Const K_KanMax As Short = 7
    Public Const K_BaudMax As Short = 7
    Private Const C_GerCfg_CSV As String = "MOTE_GER.CSV"

    Public Structure GerTyp
        Dim Name As String
        Dim TypNr As Short
        Dim KanAnzahl As Short
        Dim WeckNullen As Short
        Dim WeckPause As Single
    End Structure

    Public Structure KanTyp
        Dim Name As String
        Dim KurzBez As String
        Dim Anfrage As String
        Dim DatenNr As String
        Dim TypNr As Short
    End Structure

    Public Structure BaudParTyp
        Dim WeckNullen As Short
        Dim WeckPause As Single
    End Structure

    Public EGerAnzahl As Short
    Public MBaud As Short
    Public LadenOk As Boolean
    ''' <summary>
    ''' Slots that no BAUD line names keep rate 0 and, in sDBlueTab, an empty string.
    ''' </summary>
    Public BaudTab(K_BaudMax) As Integer
    Public sDBlueTab(K_BaudMax) As String
    Public DBaudPar(K_BaudMax) As BaudParTyp
    Private ReadOnly _ger As New List(Of GerTyp)
    ''' <summary>
    ''' Runs in step with _ger: each GER line adds one device and one channel array, so index i in
    ''' both means the same device.
    ''' </summary>
    Private ReadOnly _kan As New List(Of KanTyp())

    Public Sub New()
        ' The catalogue is looked up beside the assembly, not in the working folder.
        Dim sDatei As String = Path.Combine(Path.GetDirectoryName(GetType(GerCFG).Assembly.Location), C_GerCfg_CSV)
        For i As Short = 0 To K_BaudMax
            sDBlueTab(i) = ""
        Next
        Try
            ' Line forms: BAUD,index,rate,WeckNullen,WeckPause,sDBlue; MBAUD,value;
            ' GER,name,TypNr,KanAnzahl,WeckNullen,WeckPause;
            ' KAN,channel,Name,KurzBez,Anfrage,DatenNr,TypNr. Other lines are ignored.
            For Each sZeile As String In File.ReadAllLines(sDatei)
                Dim f() As String = sZeile.Split(","c)
                Select Case f(0)
                    Case "BAUD"
                        ' An index above K_BaudMax, a missing field or a non-number throws. The
                        ' Catch then sets LadenOk False, even when devices were read before.
                        Dim i As Short = CShort(f(1))
                        BaudTab(i) = CInt(f(2))
                        DBaudPar(i).WeckNullen = CShort(f(3))
                        ' Invariant culture, so that "0.5" reads the same on a German system.
                        DBaudPar(i).WeckPause = Single.Parse(f(4), Globalization.CultureInfo.InvariantCulture)
                        sDBlueTab(i) = f(5)
                    Case "MBAUD"
                        MBaud = CShort(f(1))
                    Case "GER"
                        ' PadRight makes a name at least four characters long, e.g. "AB" becomes
                        ' "AB  ". The lookups compare with RTrim.
                        _ger.Add(New GerTyp With {.Name = f(1).PadRight(4), .TypNr = CShort(f(2)), .KanAnzahl = CShort(f(3)),
                                 .WeckNullen = CShort(f(4)), .WeckPause = Single.Parse(f(5), Globalization.CultureInfo.InvariantCulture)})
                        Dim kan(K_KanMax) As KanTyp
                        For k As Integer = 0 To K_KanMax
                            kan(k) = LeererKanal()
                        Next
                        _kan.Add(kan)
                    Case "KAN"
                        ' A KAN line belongs to the latest GER line. One before any GER line gives
                        ' index -1 and throws, and a channel above K_KanMax also throws.
                        _kan(_kan.Count - 1)(CInt(f(1))) = New KanTyp With {.Name = f(2), .KurzBez = f(3), .Anfrage = f(4), .DatenNr = f(5), .TypNr = CShort(f(6))}
                End Select
            Next
            EGerAnzahl = CShort(_ger.Count)
            ' A file without GER lines counts as broken.
            LadenOk = EGerAnzahl > 0
        Catch ex As Exception
            LadenOk = False
        End Try
        If Not LadenOk Then
            MsgBox("Gerätekatalog '" & sDatei & "' fehlt oder ist fehlerhaft.", MsgBoxStyle.Critical, "Gerätekatalog")
        End If
    End Sub

    ''' <summary>
    ''' A device index outside the catalogue, such as -1 for an unknown name, gives an empty entry.
    ''' </summary>
    Public ReadOnly Property EGer(ByVal iGer As Integer) As GerTyp
        Get
            If iGer < 0 OrElse iGer >= _ger.Count Then Return New GerTyp With {.Name = ""}
            Return _ger(iGer)
        End Get
    End Property

    Public ReadOnly Property EKan(ByVal iGer As Integer, ByVal iKan As Integer) As KanTyp
        Get
            ' Checked against K_KanMax, not KanAnzahl, so channels past a device's count return
            ' their preset empty entry.
            If iGer < 0 OrElse iGer >= _kan.Count OrElse iKan < 0 OrElse iKan > K_KanMax Then
                Return LeererKanal()
            End If
            Return _kan(iGer)(iKan)
        End Get
    End Property

    Private Shared Function LeererKanal() As KanTyp
        Return New KanTyp With {.Name = "", .KurzBez = "", .Anfrage = "", .DatenNr = ""}
    End Function

    Public Function GerIndexToName(ByVal iGer As Short) As String
        Return EGer(iGer).Name
    End Function

    ''' <summary>
    ''' Compares without trailing blanks and letter case; -1 for an unknown name.
    ''' </summary>
    Public Function GerNameToIndex(ByVal sName As String) As Short
        ' With no devices the loop runs from 0 to -1, so it does not run and -1 is returned.
        For i As Short = 0 To CShort(_ger.Count - 1)
            If String.Equals(RTrim(_ger(i).Name), RTrim(sName), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The first device whose name appears in a telegram's identification line; -1 for none.
    ''' </summary>
    Public Function GerNamenZeileToIndex(ByVal sZeile As String) As Short
        For i As Short = 0 To CShort(_ger.Count - 1)
            ' InStr finds a name as part of the line, so catalogue order decides. With "AB" listed
            ' before "ABC", a line containing "ABC" gives the index of "AB".
            If InStr(sZeile, RTrim(_ger(i).Name), CompareMethod.Text) <> 0 Then Return i
        Next
        Return -1
    End Function

    Public Function KanDatenNrToIndex(ByVal iGer As Integer, ByVal sDatenNr As String) As Short
        For k As Short = 0 To K_KanMax
            ' Empty DatenNr values are skipped, so an empty search never matches an unused
            ' channel. An unknown device gives empty channels and -1.
            If EKan(iGer, k).DatenNr <> "" AndAlso EKan(iGer, k).DatenNr = sDatenNr Then Return k
        Next
        Return -1
    End Function
End Class
