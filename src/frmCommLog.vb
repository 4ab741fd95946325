''' <summary>
''' Trace window (Hilfe > Kommunikation): shows what a retrieval sends and receives, and appends
''' it to Kommunikation.log in the folder given to ShowThis.
''' </summary>
Friend Class frmCommLog
    Private _bCanHide As Boolean
    Private _sLogDatei As String = ""

    Public Sub New()
        InitializeComponent()
        InitControls()
    End Sub

    ''' <summary>
    ''' With bCanHide, closing the window only hides it and the trace goes on.
    ''' </summary>
    Public Sub CanHide(ByVal bCanHide As Boolean)
        _bCanHide = bCanHide
    End Sub

    Public Sub ShowThis(ByVal owner As Form, ByVal sPfad As String)
        _sLogDatei = System.IO.Path.Combine(sPfad, "Kommunikation.log")
        If Not Visible Then Show(owner)
        BringToFront()
    End Sub

    ''' <summary>
    ''' A VBCallBacks.CB_String; callable from any thread.
    ''' </summary>
    Public Sub WriteTraceLog(ByVal sText As String)
        If IsDisposed Then Exit Sub
        If InvokeRequired Then
            BeginInvoke(New VBCallBacks.CB_String(AddressOf WriteTraceLog), sText)
            Exit Sub
        End If
        txtTrace.AppendText(sText & vbCrLf)
        If _sLogDatei <> "" Then System.IO.File.AppendAllText(_sLogDatei, sText & vbCrLf)
    End Sub

    Private Sub BefLöschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BefLöschen.Click
        txtTrace.Clear()
    End Sub

    Private Sub BefSchließen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BefSchließen.Click
        Close()
    End Sub

    Private Sub frmCommLog_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If _bCanHide And e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

    Private Sub InitControls()
        DoubleBuffered = MyHelper.InitThisForm(Me, False)
        StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
