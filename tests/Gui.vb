Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test code on one UI thread. Message boxes that open meanwhile are answered from a queue
''' (Yes or OK when it is empty) and their texts kept; other open forms are handed to BeiFormular at
''' every tick.
''' </summary>
Friend Module Gui
    ''' <summary>
    ''' Holds the jobs that Lauf adds; the single UI thread takes them in order and runs one at a
    ''' time.
    ''' </summary>
    Private ReadOnly _auftraege As New BlockingCollection(Of Action)
    ''' <summary>
    ''' Created on the first Lauf and kept for the whole test run, so every form lives on the same
    ''' thread.
    ''' </summary>
    Private _thread As Thread
    ''' <summary>
    ''' Lauf never clears this list, so tests that check a message clear it first.
    ''' </summary>
    Public ReadOnly Meldungen As New List(Of String)
    ''' <summary>
    ''' Answers are used in FIFO order, one per message box, and the queue is cleared after each
    ''' Lauf.
    ''' </summary>
    Public ReadOnly Antworten As New Queue(Of DialogResult)
    Public BeiFormular As Action(Of Form)

    Public Sub Lauf(ByVal aktion As Action)
        If _thread Is Nothing Then
            _thread = New Thread(Sub()
                                     For Each a As Action In _auftraege.GetConsumingEnumerable()
                                         a()
                                     Next
                                 End Sub)
            ' Windows Forms and the common dialogs need a single-threaded apartment; as a
            ' background thread it does not keep the test process alive.
            _thread.SetApartmentState(ApartmentState.STA)
            _thread.IsBackground = True
            _thread.Start()
        End If
        Dim fehler As Exception = Nothing
        Using fertig As New ManualResetEventSlim()
            _auftraege.Add(Sub()
                               ' The timer ticks only while the UI thread is pumping messages.
                               ' That happens inside ShowDialog, message boxes and DoEvents, so
                               ' Pruefen can close dialogs that would otherwise block aktion.
                               Using t As New System.Windows.Forms.Timer With {.Interval = 100}
                                   AddHandler t.Tick, Sub() Pruefen()
                                   t.Start()
                                   Try
                                       aktion()
                                   Catch ex As Exception
                                       fehler = ex
                                   End Try
                                   t.Stop()
                               End Using
                               ' The list is copied first because disposing forms changes
                               ' OpenForms; no form is left for the next job.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   f.Dispose()
                               Next
                               Antworten.Clear()
                               BeiFormular = Nothing
                               fertig.Set()
                           End Sub)
            ' The caller waits at most three minutes, so a dialog that is never closed fails the
            ' test instead of hanging it.
            If Not fertig.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("UI-Thread hängt")
        End Using
        ' The exception is thrown again on the calling thread with the original as inner
        ' exception, so the test framework reports it.
        If fehler IsNot Nothing Then Throw New Exception(fehler.Message, fehler)
    End Sub

    Public Function LaufMit(Of T)(ByVal f As Func(Of T)) As T
        Dim r As T
        ' r is assigned on the UI thread and read only after Lauf has waited for that job to
        ' finish.
        Lauf(Sub() r = f())
        Return r
    End Function

    Private Function Feld(ByVal f As Form, ByVal sName As String) As Object
        ' Reads a private instance field by reflection; if no field has that name, GetField
        ' returns Nothing and GetValue throws.
        Return f.GetType().GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    Private Sub Pruefen()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Meldungen.Add(CStr(Feld(f, "msgbox_text")))
                Dim knoepfe As MessageBoxButtons = CType(Feld(f, "msgbox_buttons"), MessageBoxButtons)
                Dim ja As Boolean = knoepfe = MessageBoxButtons.YesNo OrElse knoepfe = MessageBoxButtons.YesNoCancel
                ' A queued answer comes first whatever the buttons are; with an empty queue,
                ' Yes/No boxes get Yes and all others get OK. Setting DialogResult closes the
                ' modal box.
                f.DialogResult = If(Antworten.Count > 0, Antworten.Dequeue(), If(ja, DialogResult.Yes, DialogResult.OK))
            ElseIf BeiFormular IsNot Nothing Then
                BeiFormular(f)
            End If
        Next
    End Sub
End Module
