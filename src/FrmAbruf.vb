' Shows the progress of a data retrieval run and holds the serial port and TCP socket it uses. The
' run starts through AbrufAbruf, which receives this form, the first time the form is activated
' after loading. The Init methods create or close the connections, and closing the form releases
' both. Timer1 sets RxError on a receive timeout while RxMode is above zero, and the cancel button
' sets FAbruf.Break. Sent and received text is stored as given but displayed with passwords
' masked.
Option Strict On
Option Explicit On

Imports System.IO

Friend Class FrmAbruf
    Inherits System.Windows.Forms.Form

    Private _comKomm As MySerialCom = Nothing
    Private _tcpClient As MyTCPSocket = Nothing

#Region "Properties"
    ''' <summary>
    ''' Any open port is closed first, so passing True always gives a fresh port (9600 baud, 8 data
    ''' bits, no parity, one stop bit, COM1). Passing False only closes the port.
    ''' </summary>
    Public Sub InitSerialCom(ByVal bState As Boolean)
        If _comKomm IsNot Nothing Then
            _comKomm.ClosePort()
            _comKomm = Nothing
        End If
        If bState Then
            _comKomm = New MySerialCom(9600, IO.Ports.Parity.None, IO.Ports.StopBits.One, 8, "COM1")
            ' Port trace messages go through WriteTraceLog to FAbruf.FCBTrace.
            _comKomm.FCBTrace = AddressOf WriteTraceLog
        End If
    End Sub
    Public ReadOnly Property FSerialCom() As MySerialCom
        Get
            Return _comKomm
        End Get
    End Property

    ''' <summary>
    ''' Works like InitSerialCom: the old socket is closed first, and a new one is created only when
    ''' bState is True.
    ''' </summary>
    Public Sub InitTCPClient(ByVal bState As Boolean)
        If _tcpClient IsNot Nothing Then
            _tcpClient.Close()
            _tcpClient = Nothing
        End If
        If bState Then
            _tcpClient = New MyTCPSocket()
            _tcpClient.FCBTrace = AddressOf WriteTraceLog
        End If
    End Sub

    Public ReadOnly Property FTCPClient() As MyTCPSocket
        Get
            Return _tcpClient
        End Get
    End Property

#End Region

    Private Sub BefAbbrechen_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BefAbbrechen.Click
        ' Sets the shared cancel flag for the running retrieval. The modem is stopped only when
        ' the DCDWatch bits are set in FAbruf.Modem.
        FAbruf.Break = True

        If (FAbruf.Modem And DCDWatch) Then
            Call ModemStopp(Me)
        End If

        Me.BringToFront()
    End Sub

    Private Sub BefMinimieren_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BefMinimieren.Click
    End Sub

    Private Sub BefProtokoll_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BefProtokoll.Click
        Anzeige.Text = "Protokoll"
        ' The display form is set up through the shared Anzeige settings before it is created.
        ' EndPos is set so the log file opens at its end.
        Anzeige.DateiName = Path.Combine(IniFileUtils.GetConfigFilePath(), "MOTE_ABR.TXT")
        Anzeige.EndPos = True
        Dim frmProtokoll As New FrmAnzeige
        frmProtokoll.Show()
    End Sub

    Private Sub BefSchließen_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles BefSchließen.Click

        Me.Close()
    End Sub

    Private Sub FrmAbruf_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        If WinVer.dwMajorVersion >= 6 Then
            Me.BefMinimieren.Visible = True
        End If

        Me.BefMinimieren.Visible = False

    End Sub

    Private Sub FrmAbruf_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Activated

        ' Activated fires each time the form regains focus, and this flag limits the run to one
        ' per load. It is set before AbrufAbruf so that activation during the run cannot start it
        ' a second time. FormClosed clears it again.
        If Not FAbruf.IstGeladen Then
            FAbruf.IstGeladen = True
            Call AbrufAbruf(Me)
        End If
    End Sub

    Private Sub FrmAbruf_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Releases the port and socket before the form goes away.
        Call InitSerialCom(False)
        Call InitTCPClient(False)
    End Sub

    Private Sub FrmAbruf_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles MyBase.FormClosed
        FAbruf.IstGeladen = False
    End Sub

    ''' <summary>
    ''' Microsoft.VisualBasic.Timer counts seconds since midnight, so a reading below RxZeit means
    ''' midnight has passed and a day is added. For example, with RxZeit 86398 and a reading of 3,
    ''' the elapsed time is 86403 - 86398 = 5 s. The limit is K_DialTimeout (100 s) while dialing
    ''' and K_RxTimeout (5 s) otherwise; reaching it sets RxError to &amp;H80.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Timer1.Tick
        Dim Dat As Single

        If RxMode > 0 Then
            Dat = CSng(Microsoft.VisualBasic.Timer)
            If Dat < RxZeit Then Dat = Dat + 86400.0F
            If Dat >= RxZeit + (If(RxMode = K_RxModeDial, K_DialTimeout, K_RxTimeout)) Then
                RxError = &H80
            End If
        End If
    End Sub

    Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

#Region "Trace log"
    Private Sub WriteTraceLog(ByVal sMsg As String)
        ' If FAbruf.FCBTrace is Nothing, the message is dropped.
        FAbruf.FCBTrace?.Invoke(sMsg)
    End Sub

    ''' <summary>
    ''' Example: with Pass "abc", the text "LOGIN abc" becomes "LOGIN ******". An empty Pass skips
    ''' this step, because replacing an empty string would fail.
    ''' </summary>
    Public Function HidePassword(ByVal sTxt As String) As String
        Dim sRet As String = sTxt

        ' enthält das Passwort, wird es durch x ersetzt
        If Not String.IsNullOrEmpty(FAbruf.Pass) Then
            sRet = sRet.Replace(FAbruf.Pass, "******")
        End If
        ' bei Gerätefreigabe ist das Passwort im Klartext "MCOTDS", das wird immer verborgen
        sRet = Replace(sRet, "MCOTDS", "******")
        Return sRet
    End Function
    Private _sTx As String = ""
    Public Sub SetTxText(ByVal sTxt As String)
        ' The raw text is kept for GetTxText, and only the label shows the masked version.
        _sTx = sTxt
        lblTx.Text = HidePassword(_sTx)
    End Sub
    Public Function GetTxText() As String
        Return _sTx
    End Function

    Private _sRx As String = ""
    Public Sub SetRxText(ByVal sTxt As String)
        ' Same as SetTxText: GetRxText returns the unmasked received text.
        _sRx = sTxt
        lblRx.Text = HidePassword(_sRx)
    End Sub
    Public Function GetRxText() As String
        Return _sRx
    End Function
#End Region

End Class
