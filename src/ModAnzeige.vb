Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.Drawing.Printing
Module ModAnzeige
#Region "Anzeige Texte"
#Region "Type Dekl"

    Structure SeitenTabTyp
        Dim Pos As Integer
        Dim Len As Integer
    End Structure

    Structure AnzeigeTyp
        Dim Text As String
        Dim DateiName As String
        Dim EndPos As Boolean
        Dim File As Short
        Dim Seitenzahl As Short
        Dim Seite As Short
    End Structure
#End Region
#Region "DLL Dekl"
    ''' <summary>
    ''' The return value becomes the page count; 0 means there is nothing to show.
    ''' </summary>
    Declare Function TextFileSeiten Lib "MOTE_DLL" Alias "_TextFileSeiten@8" (ByVal PDN As String, ByRef SeitenTabelle As SeitenTabTyp) As Integer
#End Region
#Region "Modul Variablen"
    Public Anzeige As AnzeigeTyp
    ''' <summary>
    ''' Pages are read from index 1 up to the page count, so 1000 is the highest usable page.
    ''' </summary>
    Public SeitenTab(1000) As SeitenTabTyp
#End Region


    Private _streamToPrint As StreamReader
    Private _printFont As Font
    ''' <summary>
    ''' Datei mit einem Standart Text-Editor drucken
    ''' </summary>
    ''' <param name="sFile"></param>
    ''' <remarks></remarks>
    Public Sub DruckeTextDatei(ByVal sFile As String)
        If FileExist(sFile) = False Then
            MessageBox.Show(sFile & " konnte nicht geöffnet werden", "Kein Druck möglich", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        Else
            ' Encoding.Default is the system ANSI code page.
            _streamToPrint = New StreamReader(sFile, Encoding.Default)
        End If
        Try
            ' Druck Settings
            Using pd As New PrintDocument
                Using printDialog As New PrintDialog()
                    printDialog.Document = pd
                    printDialog.PrinterSettings = pd.PrinterSettings
                    printDialog.AllowSomePages = True
                    If printDialog.ShowDialog() = DialogResult.OK Then
                        ' gleicher Drucker
                        printDialog.PrinterSettings = printDialog.PrinterSettings
                        _iPage = 1
                        _printFont = DruckerInitialisieren(Einst.SSizeDots)
                        ' Discard the reader's buffer before seeking the base stream. Otherwise
                        ' text already buffered would still be returned, and printing would not
                        ' start at the beginning.
                        _streamToPrint.DiscardBufferedData()
                        _streamToPrint.BaseStream.Seek(0, SeekOrigin.Begin)
                        ' Eventhandler Drucker PrintPage anmelden
                        AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf PrintPage)
                        ' Druck starten
                        pd.Print()
                    End If
                End Using
            End Using
        Finally
            ' The reader is closed whether printing ran, was cancelled or failed.
            _streamToPrint.Close()
            _streamToPrint = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' true wenn die Seite in Landscape gedruckt werden muss
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PageLandscape() As Boolean
        ' This reads the stream to its end, so a caller must rewind it before printing. It returns
        ' True as soon as one line is longer than 95 characters.
        If _streamToPrint Is Nothing Then Return False
        Dim s As String = _streamToPrint.ReadLine
        While Not s Is Nothing
            If s.Length > 95 Then Return True
            s = _streamToPrint.ReadLine
        End While
        Return False
    End Function

    Private _iPage As Integer = 0
    ''' <summary>
    ''' Druck der Seite
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintPage(ByVal sender As Object,
                          ByVal e As PrintPageEventArgs)
        If _streamToPrint Is Nothing Then Return
        Dim p As PrintDocument = CType(sender, PrintDocument)
        ' In points, as Mono draws the Display unit; MarginBounds are 1/100 inch (times 0.72).
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim yPos As Single = 0
        Dim count As Integer = 0
        Dim xPos As Single = CSng(Einst.SLinks * 25.4)
        xPos = e.MarginBounds.Left * 0.72F
        Dim topMargin As Single = CSng(Einst.SOben * 25.4)
        topMargin = e.MarginBounds.Top * 0.72F
        ' This can be fractional. The loop runs while count is below it, so 10.5 prints up to 11
        ' lines.
        Dim linesPerPage As Single = e.MarginBounds.Height * 0.72F / _printFont.GetHeight(e.Graphics)
        Dim line As String = Nothing
        ' With a page range chosen in the dialog, the pages before it are read here without being
        ' drawn, so they take no sheet, and printing ends after its last page.
        Dim bBereich As Boolean = p.PrinterSettings.PrintRange = PrintRange.SomePages
        Do
            count = 0
            Dim bZeichnen As Boolean = Not bBereich Or _iPage >= p.PrinterSettings.FromPage
            ' Read each line of the file.
            While count < linesPerPage
                line = _streamToPrint.ReadLine()
                If line Is Nothing Then Exit While
                ' A line starting with a form feed ends the page. That line is consumed and not
                ' printed.
                If Left(line, 1) = Chr(K_FF) Then
                    ' Formfeed
                    Exit While
                End If
                ' Calculate the next line position based on the 
                ' number of lines printed and the height of the font.
                yPos = topMargin + (count * _printFont.GetHeight(e.Graphics))
                ' Write the line.
                If bZeichnen Then e.Graphics.DrawString(line, _printFont, Brushes.Black, xPos, yPos, New StringFormat)
                ' Increment the number of lines printed.
                count += 1
            End While
            If bZeichnen Or _streamToPrint.Peek() = -1 Then Exit Do
            _iPage = _iPage + 1
        Loop

        ' If more lines exist, print another page.
        If _streamToPrint.Peek() <> -1 And Not (bBereich And _iPage >= p.PrinterSettings.ToPage) Then
            ' Text is still left when the page filled up or a form feed ended it.
            e.HasMorePages = True
            _iPage = _iPage + 1
        Else
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Archiv TextDruck die Seite vorbereiten lassen, zurückgeben des Fonts
    ''' </summary>
    ''' <param name="SizeDots"></param>
    ''' <returns>Font</returns>
    ''' <remarks></remarks>
    Public Function DruckerInitialisieren(ByRef SizeDots As Short) As Font
        ' A size of 0 or less falls back to 9 point.
        If SizeDots > 0 Then
            Return New Font("Courier New", SizeDots)
        Else
            Return New Font("Courier New", 9)
        End If
    End Function

    ''' <summary>
    ''' true wenn Seitenparameter ok
    ''' als Ausgangsbasis für einen Druck mit FontCourier New
    ''' </summary>
    ''' <param name="Oben"></param>
    ''' <param name="Links"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DruckerSeitenTest(ByRef Oben As Single, ByRef Links As Single, ByRef SizeDots As Short, ByRef AbstandTwips As Single) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' TextAnzeige Datei laden
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AnzeigeSDateiLaden()
        ' DLL Interface
        If FileExist(Anzeige.DateiName) = False Then
            Anzeige.Seitenzahl = 0
            Return
        Else
            Anzeige.Seitenzahl = CShort(TextFileSeiten(Anzeige.DateiName, SeitenTab(0)))
            If Anzeige.Seitenzahl > 0 Then
                On Error GoTo Fehler
                ' This file number stays open for Seek and InputString in the form until
                ' AnzeigeSDateiSchließen.
                Anzeige.File = CShort(FreeFile())
                FileOpen(Anzeige.File, Anzeige.DateiName, OpenMode.Binary, OpenAccess.Read)
            End If
            Exit Sub
        End If
Fehler:
        ' No file is open, so the form must not page through it.
        Anzeige.Seitenzahl = 0
        MessageBox.Show("Fehler beim Einlesen von" & VB.Chr(K_LF) & Anzeige.DateiName, "Datei laden", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
        Resume Next
    End Sub

    ''' <summary>
    ''' Dateiinhalt entfernen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AnzeigeSDateiSchließen()
        ' The file is open only while the page count is above 0. Resetting it makes a second call
        ' harmless.
        If Anzeige.Seitenzahl > 0 Then
            FileClose(Anzeige.File)
            Anzeige.Seitenzahl = 0
        End If
    End Sub

#End Region

End Module
