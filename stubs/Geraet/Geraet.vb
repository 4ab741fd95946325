' Device stand-in (not MoTe's code): a data logger that answers MoTe's IEC requests over TCP on
' 127.0.0.1, with 7-bit characters and even parity as ModEther sends and expects them.
'   mono Geraet.exe <Port> [<Gerätename> [<Passwort> [<Seriennummer> [<Fehlerflags> [<Batteriekapazität>]]]]]
' The last three are the header items C.1.0, F.F and C.6.1 (defaults 12345678, 0000, 85%).
' A "/?...!" request (after optional NULs, with "P" and the password, "G" and the multiplexer port)
' is answered with the identification line /ABC5<Name> V1.0, then an STX ... ETX block and its BCC:
' for a data request (ending in ddMMyy end and begin) one record per day, newest first, named by
' the data number of the catalogue channel (MOTE_GER.CSV) the request belongs to; for the clock
' sync request (UTC time, "S", block check) the item 0.9.1 with code 00 (06 for a wrong check).
' A wrong password gets "(ERROR)" and the line is closed; SOH B0 ETX q ends a session.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class Station
    Private ReadOnly _listener As TcpListener
    Private ReadOnly _sName As String
    Private ReadOnly _sPasswort As String
    Private ReadOnly _kanaele As New Dictionary(Of String, String)
    Private ReadOnly _sSerienNr As String
    Private ReadOnly _sFehler As String
    Private ReadOnly _sBatterie As String

    Public Sub New(ByVal iPort As Integer, ByVal sName As String, ByVal sPasswort As String,
                   Optional ByVal sSerienNr As String = "12345678", Optional ByVal sFehler As String = "0000", Optional ByVal sBatterie As String = "85%")
        _listener = New TcpListener(IPAddress.Loopback, iPort)
        _sName = sName
        _sPasswort = sPasswort
        _sSerienNr = sSerienNr
        _sFehler = sFehler
        _sBatterie = sBatterie
        Dim bGeraet As Boolean = False
        Dim sKatalog As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Station).Assembly.Location), "MOTE_GER.CSV")
        For Each sZeile As String In IO.File.ReadAllLines(sKatalog)
            Dim f() As String = sZeile.Split(","c)
            If f(0) = "GER" Then bGeraet = f(1) = sName
            ' request without "/?", password placeholder and the trailing "D" -> data number
            If bGeraet AndAlso f(0) = "KAN" AndAlso f(4).EndsWith("D") Then
                _kanaele(f(4).Substring(2, f(4).Length - 3).Replace("P000000", "")) = f(5)
            End If
        Next
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Starten()
        _listener.Start()
        Dim t As New Threading.Thread(AddressOf Annehmen) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub Beenden()
        _listener.Stop()
    End Sub

    Private Sub Annehmen()
        Try
            Do
                Using client As TcpClient = _listener.AcceptTcpClient()
                    Sitzung(client.GetStream())
                End Using
            Loop
        Catch ex As SocketException
            ' Beenden
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Sitzung(ByVal s As NetworkStream)
        Dim zeile As New StringBuilder
        Dim rahmen As StringBuilder = Nothing
        Try
            Do
                Dim b As Integer = s.ReadByte()
                If b < 0 Then Exit Sub
                Dim c As Char = ChrW(b And 127)
                If rahmen IsNot Nothing Then
                    rahmen.Append(c)
                    ' SOH ... ETX and its block check
                    If rahmen.Length >= 2 AndAlso rahmen(rahmen.Length - 2) = ChrW(3) Then
                        If rahmen.ToString().StartsWith("B0") Then Exit Sub
                        rahmen = Nothing
                    End If
                ElseIf c = ChrW(1) Then
                    rahmen = New StringBuilder
                ElseIf c = vbLf Then
                    If Not Anfrage(s, zeile.ToString().Trim(ChrW(0), ChrW(13))) Then Exit Sub
                    zeile.Clear()
                Else
                    zeile.Append(c)
                End If
            Loop
        Catch ex As IO.IOException
            ' MoTe hat die Verbindung getrennt
        End Try
    End Sub

    ''' <summary>
    ''' Answers one line; False closes the line.
    ''' </summary>
    Private Function Anfrage(ByVal s As NetworkStream, ByVal sZeile As String) As Boolean
        If sZeile.StartsWith(ChrW(6)) Then
            ' multiplexer: status block after ACK
            Senden(s, Block(Kopf()))
            Return True
        End If
        Dim i As Integer = sZeile.IndexOf("/?")
        Dim j As Integer = sZeile.LastIndexOf("!"c)
        If i < 0 OrElse j < i Then Return True
        Dim sRoh As String = sZeile.Substring(i, j - i)
        Dim sRumpf As String = sRoh.Substring(2)
        If sRumpf.StartsWith("P") AndAlso sRumpf.Length >= 7 Then
            Dim sPass As String = sRumpf.Substring(1, 6)
            sRumpf = sRumpf.Substring(7)
            If _sPasswort <> "" AndAlso sPass <> _sPasswort Then
                Senden(s, "(ERROR)" & vbCrLf)
                Return False
            End If
        End If
        If sRumpf.StartsWith("G") AndAlso sRumpf.Length >= 2 Then sRumpf = sRumpf.Substring(2)
        Senden(s, "/ABC5" & _sName & " V1.0" & vbCrLf)
        If sRumpf = "" Then Return True
        Threading.Thread.Sleep(500)
        Dim zeilen As List(Of String) = Kopf()
        If sRumpf.Length > 3 AndAlso sRumpf(sRumpf.Length - 3) = "S"c Then
            ' clock sync: ...<yyyyMMddHHmmss+zz>S<BCC>
            Dim bcc As Integer = 0
            For Each c As Char In sRoh.Substring(0, sRoh.Length - 2)
                bcc = bcc Xor AscW(c)
            Next
            zeilen = New List(Of String) From {"C.1.0(" & _sSerienNr & ")", "0.9.1(" & If(bcc.ToString("X2") = sRoh.Substring(sRoh.Length - 2), "00", "06") & ")"}
        ElseIf sRumpf.Length > 12 AndAlso IsNumeric(sRumpf.Substring(sRumpf.Length - 12)) Then
            Dim sKanal As String = sRumpf.Substring(0, sRumpf.Length - 12)
            Dim sDatenNr As String = If(_kanaele.ContainsKey(sKanal), _kanaele(sKanal), sKanal)
            Dim dEnde As Date = Date.ParseExact(sRumpf.Substring(sRumpf.Length - 12, 6), "ddMMyy", Globalization.CultureInfo.InvariantCulture)
            Dim dBeginn As Date = Date.ParseExact(sRumpf.Substring(sRumpf.Length - 6), "ddMMyy", Globalization.CultureInfo.InvariantCulture)
            Dim d As Date = dEnde
            While d >= dBeginn
                zeilen.Add(sDatenNr & "(" & d.ToString("ddMMyy") & ")(" & ((d - New Date(2000, 1, 1)).Days / 10).ToString("00000.0", Globalization.CultureInfo.InvariantCulture) & "*m3)")
                d = d.AddDays(-1)
            End While
        End If
        zeilen.Add("!")
        Senden(s, Block(zeilen))
        Return True
    End Function

    Private Function Kopf() As List(Of String)
        Dim jetzt As Date = Now
        Dim iZone As Integer = CInt(TimeZoneInfo.Local.GetUtcOffset(jetzt).TotalHours)
        Return New List(Of String) From {"F.F(" & _sFehler & ")", "C.1.0(" & _sSerienNr & ")", "C.6.1(" & _sBatterie & ")", "C.6.2(" & jetzt.AddYears(2).ToString("yy-MM-dd") & ")",
            "0.9.2(" & jetzt.ToString("yy-MM-dd") & ")", "0.9.1(" & jetzt.ToString("HH:mm:ss") & ")",
            "0.9.0(" & jetzt.ToString("yyMMddHHmmss") & If(iZone < 0, "-", "+") & Math.Abs(iZone).ToString("00") & ")"}
    End Function

    ''' <summary>
    ''' STX, the lines, ETX and the block check (XOR after STX through ETX).
    ''' </summary>
    Private Shared Function Block(ByVal zeilen As List(Of String)) As String
        Dim sInhalt As String = String.Join(vbCrLf, zeilen) & vbCrLf & ChrW(3)
        Dim bcc As Integer = 0
        For Each c As Char In sInhalt
            bcc = bcc Xor AscW(c)
        Next
        Return ChrW(2) & sInhalt & ChrW(bcc)
    End Function

    ''' <summary>
    ''' 7-bit characters with even parity in bit 7.
    ''' </summary>
    Private Shared Sub Senden(ByVal s As NetworkStream, ByVal sText As String)
        Dim b(sText.Length - 1) As Byte
        For i As Integer = 0 To sText.Length - 1
            Dim c As Integer = AscW(sText(i)) And 127
            Dim bits As Integer = 0
            For k As Integer = 0 To 6
                bits += (c >> k) And 1
            Next
            b(i) = CByte(c Or If(bits Mod 2 = 1, 128, 0))
        Next
        s.Write(b, 0, b.Length)
    End Sub
End Class

Module Programm
    Sub Main(ByVal args() As String)
        Dim station As New Station(CInt(args(0)), If(args.Length > 1, args(1), "VC2"), If(args.Length > 2, args(2), ""),
                                   If(args.Length > 3, args(3), "12345678"), If(args.Length > 4, args(4), "0000"), If(args.Length > 5, args(5), "85%"))
        station.Starten()
        Console.WriteLine("Gerät " & If(args.Length > 1, args(1), "VC2") & " auf 127.0.0.1:" & station.Port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
