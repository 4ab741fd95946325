Imports System.IO.Ports

''' <summary>
''' The serial port of a retrieval. Text crosses as the system's ANSI code page, as VB's Chr and
''' Asc read it. Every sent and received text goes to FCBTrace.
''' </summary>
Public Class MySerialCom
    Public FSerialCOM As SerialPort
    Public FCBTrace As VBCallBacks.CB_String
    Private _iCommEvent As Short

    Public Sub New(ByVal iBaud As Integer, ByVal eParity As Parity, ByVal eStopBits As StopBits, ByVal iDataBits As Integer, ByVal sPortName As String)
        FSerialCOM = New SerialPort(sPortName, iBaud, eParity, iDataBits, eStopBits)
        FSerialCOM.Encoding = System.Text.Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage)
        AddHandler FSerialCOM.ErrorReceived, Sub(sender, e) _iCommEvent = CShort(e.EventType)
    End Sub

    ''' <summary>
    ''' Port n is COM&lt;n&gt; on Windows and /dev/ttyS&lt;n-1&gt; elsewhere, unless MoTe.ini
    ''' [Schnittstellen] COM&lt;n&gt; names another device.
    ''' </summary>
    Public Sub OpenPort(ByVal iPort As Short)
        Dim sRegel As String = If(Environment.OSVersion.Platform = PlatformID.Unix, "/dev/ttyS" & (iPort - 1), "COM" & iPort)
        FSerialCOM.PortName = IniFileUtils.ReadConfigString(IniFileUtils.GetIniFileName(""), "Schnittstellen", "COM" & iPort, sRegel, False)
        FSerialCOM.Open()
    End Sub

    Public Sub ClosePort()
        If FSerialCOM.IsOpen Then FSerialCOM.Close()
    End Sub

    Public ReadOnly Property PortIsOpen As Boolean
        Get
            Return FSerialCOM.IsOpen
        End Get
    End Property

    Public Property FBaudRate As Integer
        Get
            Return FSerialCOM.BaudRate
        End Get
        Set(ByVal value As Integer)
            FSerialCOM.BaudRate = value
        End Set
    End Property

    Public Property FParity As Parity
        Get
            Return FSerialCOM.Parity
        End Get
        Set(ByVal value As Parity)
            FSerialCOM.Parity = value
        End Set
    End Property

    Public Property FDataBits As Integer
        Get
            Return FSerialCOM.DataBits
        End Get
        Set(ByVal value As Integer)
            FSerialCOM.DataBits = value
        End Set
    End Property

    Public Property FStopBits As StopBits
        Get
            Return FSerialCOM.StopBits
        End Get
        Set(ByVal value As StopBits)
            FSerialCOM.StopBits = value
        End Set
    End Property

    Public Property RtsEnable As Boolean
        Get
            Return FSerialCOM.RtsEnable
        End Get
        Set(ByVal value As Boolean)
            FSerialCOM.RtsEnable = value
        End Set
    End Property

    Public ReadOnly Property RxCount As Integer
        Get
            Return If(FSerialCOM.IsOpen, FSerialCOM.BytesToRead, 0)
        End Get
    End Property

    Public ReadOnly Property TxCount As Integer
        Get
            Return If(FSerialCOM.IsOpen, FSerialCOM.BytesToWrite, 0)
        End Get
    End Property

    ''' <summary>
    ''' The last error event (SerialError code, as v24geterror maps it), 0 when none; reading it
    ''' clears it.
    ''' </summary>
    Public ReadOnly Property CommEvent As Short
        Get
            CommEvent = _iCommEvent
            _iCommEvent = 0
        End Get
    End Property

    ''' <summary>
    ''' All text received so far, or only its first character.
    ''' </summary>
    Public Function ReadData(Optional ByVal bEinZeichen As Boolean = False) As String
        If Not FSerialCOM.IsOpen OrElse FSerialCOM.BytesToRead = 0 Then Return ""
        Dim s As String = If(bEinZeichen, ChrW(FSerialCOM.ReadChar()), FSerialCOM.ReadExisting())
        Trace(MessageType.Incoming, s, FCBTrace)
        Return s
    End Function

    Public Sub WriteData(ByVal s As String)
        FSerialCOM.Write(s)
        Trace(MessageType.Outgoing, s, FCBTrace)
    End Sub

    ''' <summary>
    ''' Hands one trace line to cb: time, direction and the text as 7-bit characters (a parity bit
    ''' that crossed in band is left out), control characters as &lt;nn&gt;.
    ''' </summary>
    Friend Shared Sub Trace(ByVal typ As MessageType, ByVal s As String, ByVal cb As VBCallBacks.CB_String)
        If cb Is Nothing OrElse String.IsNullOrEmpty(s) Then Exit Sub
        Dim sb As New System.Text.StringBuilder(Now.ToString("HH:mm:ss.fff") & If(typ = MessageType.Incoming, " <- ", If(typ = MessageType.Outgoing, " -> ", " !! ")))
        For Each c As Char In s
            Dim b As Integer = Asc(c) And 127
            If b < 32 OrElse b = 127 Then sb.Append("<" & b.ToString("X2") & ">") Else sb.Append(ChrW(b))
        Next
        cb(sb.ToString())
    End Sub
End Class
