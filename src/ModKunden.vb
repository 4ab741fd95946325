Imports System.IO

''' <summary>
''' The customer (station) table: loaded from a CSV list or an old .TTT table, limited by the
''' licence count, edited through FrmKunden/FrmKunEdit and worked through by the retrieval.
''' </summary>
Module ModKunden
    Private Const C_KunDatei As String = "KUNDEN"
    Public Const K_QuitAbrufen As Short = 102
    Public Const K_QuitErledigt As Short = 32

    Public FGerCfg As New GerCFG
    Public Kunde As KundenTyp
    Public KunTab As New List(Of KundenTyp)
    Public KunSel As Short = -1
    Public bKunNeu As Boolean
    Public bKunTemp As Boolean
    Public KunTabIstGeändert As Boolean
    Public KunTabIstGeladen As Boolean
    Public KunUsedDateiName As String = ""
    ''' <summary>
    ''' Index 0 is a station without multiplexer; 1 to 7 are the multiplexer ports.
    ''' </summary>
    Public SrAnschlTab() As String = {"kein Multiplexer", "Anschluss 1", "Anschluss 2", "Anschluss 3", "Anschluss 4", "Anschluss 5", "Anschluss 6", "Anschluss 7"}
    Private _sKunPfad As String = ""

    ''' <summary>
    ''' Record of the old binary customer table (.TTT), read with FileGet like MOTE_PAR.CFG.
    ''' </summary>
    Structure KunSatzTyp
        <VBFixedString(16)> Dim Kenn As String
        <VBFixedString(40)> Dim Name As String
        <VBFixedString(40)> Dim TelNr As String
        <VBFixedString(6)> Dim Pass As String
        <VBFixedString(4)> Dim Ger As String
        Dim MIni As Short
        Dim Sr As Short
        <VBFixedArray(5)> Dim Kan() As Boolean
        Dim Mark As Boolean
        Public Sub Initialize()
            ReDim Kan(5)
        End Sub
    End Structure

    Public ReadOnly Property KundenAnzahl As Short
        Get
            Return CShort(KunTab.Count)
        End Get
    End Property

    Public Sub KunIni(ByVal sKunPfad As String)
        _sKunPfad = sKunPfad
        KunTab = New List(Of KundenTyp)
        KunTabIstGeladen = False
        KunTabIstGeändert = False
        KunUsedDateiName = ""
        KunSel = -1
    End Sub

    Public Sub KundeIni()
        Kunde = New KundenTyp
        KunSel = -1
    End Sub

    ''' <summary>
    ''' List channel 0..5 to device channel: type 1 devices take channels 4/5 and 6/7 for list
    ''' channels 4 and 5, all others map one to one.
    ''' </summary>
    Public Function KanNrToAbr(ByVal iGer As Short, ByVal iKan As Short) As Short
        If FGerCfg.EGer(iGer).TypNr = 1 And iKan = 5 Then Return 6
        Return iKan
    End Function

    ''' <summary>
    ''' Modem init string number of the first station to call (marked ones only with bNurMarkierte).
    ''' </summary>
    Public Function KunTabGet1MIni(ByVal bNurMarkierte As Boolean) As Short
        For Each k As KundenTyp In KunTab
            If k.Mark Or Not bNurMarkierte Then Return k.MIni
        Next
        Return 1
    End Function

    ''' <summary>
    ''' Quit 102 marks the stations to call (the marked ones, or all), 32 the others.
    ''' </summary>
    Public Sub KunTabSetQuit(ByVal bNurMarkierte As Boolean)
        For Each k As KundenTyp In KunTab
            k.Quit = If(k.Mark Or Not bNurMarkierte, K_QuitAbrufen, K_QuitErledigt)
        Next
    End Sub

    ''' <summary>
    ''' An old .TTT table in the customer folder becomes the CSV list when there is none yet.
    ''' </summary>
    Public Sub KunTabKonvert(ByVal iLizAnzahl As Short)
        Dim sCsv As String = Path.Combine(_sKunPfad, C_KunDatei & ".CSV")
        Dim sTtt As String = Path.Combine(_sKunPfad, C_KunDatei & ".TTT")
        If FileExist(sCsv) Or Not FileExist(sTtt) Then Exit Sub
        KunTabLaden(sTtt, iLizAnzahl)
        If Not KunTabIstGeladen Then Exit Sub
        KunUsedDateiName = sCsv
        KunCsvSpeichern()
        KunIni(_sKunPfad)
    End Sub

    ''' <summary>
    ''' Loads the customer folder's CSV list; a missing list gives an empty table to fill.
    ''' </summary>
    Public Sub KunTabCsvLaden(ByVal iLizAnzahl As Short, ByVal sKunPfad As String)
        _sKunPfad = sKunPfad
        Dim sCsv As String = Path.Combine(sKunPfad, C_KunDatei & ".CSV")
        If FileExist(sCsv) Then
            KunCsvLaden(sCsv, iLizAnzahl)
        Else
            KunIni(sKunPfad)
            KunUsedDateiName = sCsv
            KunTabIstGeladen = True
        End If
    End Sub

    ''' <summary>
    ''' One station per line: Kennung;Name;Telefonnummer;Passwort;Gerät;MIni;Anschluss;Kanal 0 to
    ''' 5 (0/1);markiert (0/1). Loading stops at the licence count.
    ''' </summary>
    Public Sub KunCsvLaden(ByVal sDatei As String, ByVal iLizAnzahl As Short)
        TabelleLaden(sDatei, Sub(iDatei)
                                 FileOpen(iDatei, sDatei, OpenMode.Input)
                                 Do While Not EOF(iDatei) And KunTab.Count < iLizAnzahl
                                     Dim f() As String = LineInput(iDatei).Split(";"c)
                                     If f.Length < 14 Then Continue Do
                                     Dim k As New KundenTyp With {.Kenn = f(0), .Name = f(1), .TelNr = f(2), .Pass = f(3), .Ger = f(4),
                                                                  .MIni = CShort(f(5)), .Sr = CShort(f(6)), .Mark = f(13) = "1"}
                                     For i As Integer = 0 To 5
                                         k.Kan(i) = f(7 + i) = "1"
                                     Next
                                     KunTab.Add(k)
                                 Loop
                             End Sub)
    End Sub

    ''' <summary>
    ''' Loads an old binary table (.TTT): KunSatzTyp records, up to the licence count.
    ''' </summary>
    Public Sub KunTabLaden(ByVal sDatei As String, ByVal iLizAnzahl As Short)
        TabelleLaden(sDatei, Sub(iDatei)
                                 Dim Satz As New KunSatzTyp
                                 Satz.Initialize()
                                 FileOpen(iDatei, sDatei, OpenMode.Random, OpenAccess.Read, OpenShare.Default, Len(Satz))
                                 Dim iAnzahl As Long = LOF(iDatei) \ Len(Satz)
                                 For i As Long = 1 To Math.Min(iAnzahl, iLizAnzahl)
                                     FileGet(iDatei, Satz, i)
                                     Dim k As New KundenTyp With {.Kenn = RTrim(Satz.Kenn), .Name = RTrim(Satz.Name), .TelNr = RTrim(Satz.TelNr),
                                                                  .Pass = RTrim(Satz.Pass), .Ger = RTrim(Satz.Ger), .MIni = Satz.MIni, .Sr = Satz.Sr, .Mark = Satz.Mark}
                                     Array.Copy(Satz.Kan, k.Kan, 6)
                                     KunTab.Add(k)
                                 Next
                             End Sub)
    End Sub

    ''' <summary>
    ''' A new table from sDatei, read by lesen into KunTab; a failure leaves it empty and unloaded.
    ''' </summary>
    Private Sub TabelleLaden(ByVal sDatei As String, ByVal lesen As Action(Of Short))
        KunIni(_sKunPfad)
        Dim iDatei As Short = CShort(FreeFile())
        Try
            lesen(iDatei)
            KunUsedDateiName = sDatei
            KunTabIstGeladen = True
        Catch ex As Exception
            MyLogging.WriteExceptionLog(ex)
            KunTab.Clear()
            MsgBox(tFbLD & vbLf & sDatei, MsgBoxStyle.Critical, "Kundenliste laden")
        Finally
            FileClose(iDatei)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the table as CSV to the list it came from; a .TTT table is saved beside it as .CSV.
    ''' </summary>
    Public Sub KunCsvSpeichern()
        If KunUsedDateiName = "" Then KunUsedDateiName = Path.Combine(_sKunPfad, C_KunDatei & ".CSV")
        If UCase(Path.GetExtension(KunUsedDateiName)) = ".TTT" Then KunUsedDateiName = Path.ChangeExtension(KunUsedDateiName, ".CSV")
        Dim iDatei As Short
        If Not DateiTWOpen(KunUsedDateiName, iDatei) Then Exit Sub
        For Each k As KundenTyp In KunTab
            Dim sZeile As String = String.Join(";", k.Kenn, k.Name, k.TelNr, k.Pass, RTrim(k.Ger), k.MIni, k.Sr)
            For i As Integer = 0 To 5
                sZeile &= If(k.Kan(i), ";1", ";0")
            Next
            PrintLine(iDatei, sZeile & If(k.Mark, ";1", ";0"))
        Next
        FileClose(iDatei)
        KunTabIstGeändert = False
    End Sub

    ''' <summary>
    ''' Unloads the table. Unsaved changes are offered for saving first; Abbrechen keeps the table
    ''' loaded.
    ''' </summary>
    Public Sub KunTabEntfernen()
        If KunTabIstGeändert Then
            Select Case MsgBox("Die Kundenliste wurde geändert." & vbLf & "Sollen die Änderungen gespeichert werden?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Kundenliste")
                Case MsgBoxResult.Yes
                    KunCsvSpeichern()
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If
        KunIni(_sKunPfad)
    End Sub
End Module

''' <summary>
''' One customer station. Quit is 102 while the station is still to be called and 32 when done.
''' </summary>
Public Class KundenTyp
    Public Kenn As String = ""
    Public Name As String = ""
    Public TelNr As String = ""
    Public Pass As String = "000000"
    Public Ger As String = ""
    Public MIni As Short = 1
    Public Sr As Short = 0
    Public Quit As Short = ModKunden.K_QuitErledigt
    Public Kan(5) As Boolean
    Public Mark As Boolean

    ''' <summary>
    ''' A station needs a phone number and a device of the catalogue.
    ''' </summary>
    Public Function IsValid(ByVal bMeldung As Boolean) As Boolean
        If Trim(TelNr) = "" Then
            If bMeldung Then MsgBox("Telefonnummer fehlt", MsgBoxStyle.Critical, "Fehler")
            Return False
        End If
        If ModKunden.FGerCfg.GerNameToIndex(Ger) = -1 Then
            If bMeldung Then MsgBox("Gerät '" & Ger & "' ist unbekannt", MsgBoxStyle.Critical, "Fehler")
            Return False
        End If
        Return True
    End Function

    Public Function ToText() As String
        Return Trim(Kenn) & "   " & Trim(Name) & "   " & Trim(TelNr) & "   " & RTrim(Ger)
    End Function

    ''' <summary>
    ''' A copy with its own channels, for an edit that leaves the table entry as it was.
    ''' </summary>
    Public Function Copy() As KundenTyp
        Dim k As KundenTyp = CType(MemberwiseClone(), KundenTyp)
        k.Kan = CType(Kan.Clone(), Boolean())
        Return k
    End Function
End Class
