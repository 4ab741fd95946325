Imports System.Net.Sockets

''' <summary>
''' The TCP link of a retrieval to a station "host:port". Characters 0 to 255 cross as bytes of the
''' system's ANSI code page, as VB's Chr and Asc read them. Every sent and received text goes to
''' FCBTrace.
''' </summary>
Public Class MyTCPSocket
    Public FCBTrace As VBCallBacks.CB_String
    Private _client As TcpClient
    Private _sZiel As String = ""
    Private ReadOnly _kodierung As System.Text.Encoding = System.Text.Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage)

    ''' <summary>
    ''' False when the host refuses, cannot be found or does not answer within iTimeoutMs.
    ''' </summary>
    Public Function Connect(ByVal sHost As String, ByVal iPort As Integer, ByVal iTimeoutMs As Integer) As Boolean
        Close()
        _client = New TcpClient()
        _sZiel = sHost & ":" & iPort
        Try
            Dim ar As IAsyncResult = _client.BeginConnect(sHost, iPort, Nothing, Nothing)
            If ar.AsyncWaitHandle.WaitOne(iTimeoutMs) Then
                _client.EndConnect(ar)
                Return True
            End If
        Catch ex As SocketException
            MySerialCom.Trace(MessageType.Error, ex.Message, FCBTrace)
        End Try
        Close()
        Return False
    End Function

    ''' <summary>
    ''' Connected while the link is open and the station has not closed it with nothing left to read.
    ''' </summary>
    Public Function IsConnected() As Boolean
        If _client Is Nothing OrElse Not _client.Connected Then Return False
        Return Not (_client.Client.Poll(0, SelectMode.SelectRead) AndAlso _client.Available = 0)
    End Function

    Public Function RemoteHostName() As String
        Return _sZiel
    End Function

    Public ReadOnly Property RxCount As Integer
        Get
            Return If(IsConnected(), _client.Available, 0)
        End Get
    End Property

    ''' <summary>
    ''' Sending is synchronous, nothing waits in a queue.
    ''' </summary>
    Public ReadOnly Property TxCount As Integer
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' A send on a dropped link is only traced; the receiving side then reports the break.
    ''' </summary>
    Public Sub SendData(ByVal s As String)
        If _client Is Nothing OrElse Not _client.Connected Then Exit Sub
        Try
            Dim b() As Byte = _kodierung.GetBytes(s)
            _client.GetStream().Write(b, 0, b.Length)
            MySerialCom.Trace(MessageType.Outgoing, s, FCBTrace)
        Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is SocketException
            MySerialCom.Trace(MessageType.Error, ex.Message, FCBTrace)
        End Try
    End Sub

    ''' <summary>
    ''' All text received so far, or only its first character; "" when none.
    ''' </summary>
    Public Function GetData(Optional ByVal bEinZeichen As Boolean = False) As String
        If _client Is Nothing OrElse Not _client.Connected OrElse _client.Available = 0 Then Return ""
        Dim b(If(bEinZeichen, 0, _client.Available - 1)) As Byte
        Dim n As Integer = _client.GetStream().Read(b, 0, b.Length)
        Dim s As String = _kodierung.GetString(b, 0, n)
        MySerialCom.Trace(MessageType.Incoming, s, FCBTrace)
        Return s
    End Function

    Public Sub Close()
        If _client IsNot Nothing Then _client.Close()
        _client = Nothing
    End Sub
End Class
