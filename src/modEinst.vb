''' <summary>
''' Loads, checks and saves the program's settings, which are kept in two stores: a binary record
''' file holding the shared Einst record, and an INI file for window placement, fetch range, device
''' and channel choices. EinstLaden reads the record, clamps fields that are out of range and fills
''' fields that the stored version predates; EinstIni supplies defaults when the file is damaged,
''' and EinstSpeichern stamps the current version and writes the record back. SettingsLaden reads
''' the INI into a new TSettingsTyp, and the two Sichern methods write its window part and its Abruf
''' part separately. InfoLaden fills Liz from the license, but only after CheckLizenz accepts the
''' stored serial.
''' </summary>
Module ModEinst
    Public Const K_Gebunden As Short = 1
    Private Const C_DTFormat As String = "dd.MM.yyyy"

    Public Einst As EinstTyp
    Private C_MotePar_CFG As String = System.IO.Path.Combine(IniFileUtils.GetConfigFilePath(), "MOTE_PAR.CFG")
    ''' <summary>
    ''' Stamped into the record on save; EinstLaden compares the loaded Vers with it to decide which
    ''' later-added fields need defaults.
    ''' </summary>
    Public Const K_EinstVers As Short = 15
    Public AutoBaud As Short
    ''' <summary>
    ''' Highest bit index that NextAutoBaud scans in the AutoBaud bitmask.
    ''' </summary>
    Public Const K_AutoBaud As Short = 7
    Public Const K_KanOfs As Short = 15
    Public Const K_DruZeilen As Short = 60
    Public Const K_DruZeichen As Short = 71
    Public Const K_DruUntenTwips As Short = 100
    Public mZwei As Boolean, Liz As LizTyp
    ''' <summary>
    ''' INI path shared by the serial lookup, SettingsLaden and both Sichern methods.
    ''' </summary>
    Private _sIniFile As String = IniFileUtils.GetIniFileName("")

    Function InfoLaden() As Boolean
        ' The serial comes from section MoTe, key SN; if CheckLizenz rejects it the function
        ' returns False and leaves Liz unchanged.
        If CheckLizenz(IniFileUtils.ReadConfigString(_sIniFile, "MoTe", "SN", "", True), True) Then
            Dim sFirm As String
            sFirm = Trim(Lizenz.sName1)
            Liz.Firma = Left(sFirm, 47)
            ' The second name line is appended after a CRLF only when the first is under 45 chars,
            ' and the result is cut back to 47. Example: a 40-char name plus 2 CRLF chars leaves
            ' room for 5 chars of the second line.
            If Len(Liz.Firma) < 45 Then
                sFirm = Liz.Firma & vbCrLf & Trim(Lizenz.sName2)
                Liz.Firma = Left(sFirm, 47)
            End If
            ' This marker means no expiry: DGültig is False and GDatum keeps its previous value.
            If Lizenz.sDauer = "99.99.9999" Then
                Liz.DGültig = False
            Else
                Liz.GDatum = CDate(Lizenz.sDauer)
                Liz.DGültig = True
            End If
            ' Flag 1 enables a count, and flag 2 then chooses 500 over 10; without flag 1 the
            ' count is 0.
            If Lizenz.bFlag(1) Then
                Liz.Anzahl = CShort(If(Lizenz.bFlag(2), 500, 10))
            Else
                Liz.Anzahl = 0
            End If
        Else
            InfoLaden = False
            Exit Function
        End If
        InfoLaden = True
    End Function

    Function EinstLaden() As Boolean
        Dim sFile As Short
        sFile = CShort(FreeFile())
        If FileExist(C_MotePar_CFG) Then
            ' Sizes EKanalAlt before FileGet, so the fixed array in the record is read into
            ' storage of the declared length.
            Einst.Initialize()
            On Error GoTo EinstLadenFehler
            FileOpen(sFile, C_MotePar_CFG, OpenMode.Binary, OpenAccess.Read)
            ' Reads the whole structure from byte 1 in declaration order, so the field order and
            ' types of EinstTyp define the file layout.
            FileGet(sFile, Einst, 1)
            If Einst.Namensgebung = -1 Then Einst.Namensgebung = 0
            FileClose(sFile)
            ' MWaitA is kept only within 0..60 and ATgw only within 0..12; any other value becomes
            ' 0.
            If Einst.MWaitA < 0 Or Einst.MWaitA > 60 Then Einst.MWaitA = 0
            If Einst.ATgw < 0 Or Einst.ATgw > 12 Then Einst.ATgw = 0
            With Einst
                ' Gives defaults to fields that the stored version predates. Example: Vers 12
                ' keeps bDBlue and VKunden but sets VLeitr to CurDir, bAllgRoll to False and MEnde
                ' to 0. For the version 11 to 13 fields, a Vers above 15 also triggers the reset.
                If .Vers <> K_EinstVers Then
                    If .Vers < 11 Or .Vers > 15 Then 'neue Variablen ab 11
                        .bDBlue = False
                    End If
                    If .Vers < 12 Or .Vers > 15 Then
                        .VKunden = CurDir()
                    End If
                    If .Vers < 13 Or .Vers > 15 Then
                        .VLeitr = CurDir()
                    End If
                    If .Vers < 14 Then
                        .bAllgRoll = False
                    End If
                    If .Vers < 15 Then
                        .MEnde = 0
                    End If

                End If
            End With
        Else
            ' With no file, OK still returns True without loading anything, and Cancel returns
            ' False.
            If MsgBox("Datei '" & C_MotePar_CFG & "' ist noch nicht angelegt." & vbLf &
                      "Bitte als erstes 'Einstellung' bearbeiten.", CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, MsgBoxStyle), "Default-Einstellung") = MsgBoxResult.Cancel Then
                EinstLaden = False
                Exit Function
            End If
        End If
        EinstLaden = True
        Exit Function

EinstLadenFehler:
        ' Cancel returns False. OK loads defaults through EinstIni, and Resume Next continues
        ' after the failing statement, so the later clamps then act on those defaults.
        If MsgBox("Datei '" & C_MotePar_CFG & "' ist fehlerhaft." & vbLf &
                  "Bitte als erstes 'Einstellung' bearbeiten.", CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, MsgBoxStyle), "Default-Einstellung") = MsgBoxResult.Cancel Then
            FileClose(sFile)
            EinstLaden = False
            Exit Function
        Else
            FileClose(sFile)
            EinstIni()
            Resume Next
        End If
    End Function

    Sub EinstSpeichern()
        ' Stamping the version before writing lets the next EinstLaden skip every upgrade step.
        Einst.Vers = K_EinstVers

        Dim sFile As Short
        sFile = CShort(FreeFile())
        On Error GoTo EinstSpeichernFehler

        FileOpen(sFile, C_MotePar_CFG, OpenMode.Binary, OpenAccess.Write)
        FilePut(sFile, Einst, 1)
        FileClose(sFile)
        Exit Sub

EinstSpeichernFehler:
        ' On any write error the file is closed and a message is shown; the Einst values in memory
        ' are kept.
        FileClose(sFile)
        MsgBox("Datei '" & C_MotePar_CFG & "' konnte nicht gespeichert werden", MsgBoxStyle.Exclamation)
        Exit Sub
        Resume Next
    End Sub
    Sub EinstIni()
        With Einst
            ' Initialize must run first so that EKanalAlt has its fixed length before any save.
            .Initialize()
            ' The defaults are those of the current version, so no upgrade step replaces them.
            .Vers = K_EinstVers
            .DPort = 1
            .DBaud = 2
            .bDBlue = False
            .MPort = 1
            .MIni1 = "&F0 E0 Q0 V1 &D2 S0=0"
            .MIni2 = "&F0 E0 Q0 V1 &D2 S0=0"
            .MTon = 65535
            .MAmt = ""
            .MTry = 3
            .MWaitW = 60
            .VDaten = System.IO.Path.Combine(IniFileUtils.GetConfigFilePath(), "Telegram")
            .VExport = System.IO.Path.Combine(IniFileUtils.GetConfigFilePath(), "Export")
            .VMeldung = System.IO.Path.Combine(IniFileUtils.GetConfigFilePath(), "Meldung")
            .VAktuell = System.IO.Path.Combine(IniFileUtils.GetConfigFilePath(), "Aktuell")
            ' GetFullPath resolves the "..", giving a Global folder next to the program data
            ' directory.
            .VKunden = System.IO.Path.GetFullPath(System.IO.Path.Combine(PathUtils.GetProgramDataDir(), "..\Global"))
            .VLeitr = IniFileUtils.GetConfigFilePath()

            .SOben = 1.5
            ' Centimetres become twips at 567 per cm, and CShort rounds halves to even: 1.5 cm
            ' gives 850.5, which becomes 850; 2.5 cm gives 1417.5, which becomes 1418.
            .SObenTwips = CShort(.SOben * 567.0F)
            .SLinks = 2.5
            .SLinksTwips = CShort(.SLinks * 567.0F)
            .SSize = 1
            .SSizeDots = 10
            .SAbstand = 1
            .SAbstandTwips = 20

            .Namensgebung = 2 'dat

            .bAllgRoll = False 'war positiv
            .MWaitA = 0
            .ATgw = 0

            .EVonAlt = Today
            .EBisAlt = Today

            .MEnde = 0
        End With
    End Sub

    Sub EinstVerzeichnis(ByRef Pfad As String)
        ' Paths longer than 2 chars are offered for creation, while shorter ones such as a bare
        ' drive only produce a warning if they do not exist.
        If Len(Pfad) > 2 Then
            If Not DirExist(Pfad) Then
                If MsgBox("Das nötige Verzeichnis " & Pfad & " ist noch nicht angelegt." & vbLf &
                          "Soll es jetzt angelegt werden ? (empfohlen!)", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), "Verzeichnis anlegen") = MsgBoxResult.Yes Then
                    ' The handler is armed just before MkDir, so a failed creation shows a message
                    ' instead of raising an error.
                    On Error GoTo ErrorzuVerzeichnis
                    MkDir(Pfad)
                End If
            End If
        Else
            If Not DirExist(Pfad) Then
                MsgBox("Bitte überprüfen Sie das angegebene Verzeichnis! " & vbLf & Pfad, MsgBoxStyle.Question, "Verzeichniskontrolle")
            End If
        End If
        Exit Sub

ErrorzuVerzeichnis:
        MsgBox("Verzeichnis " & Pfad & vbLf & "kann nicht angelegt werden", MsgBoxStyle.Exclamation, "Verzeichnis anlegen")
        Exit Sub
        Resume Next
    End Sub

    Sub EinstVerzeichnisse()
        ' Checks each directory in Einst in turn, and each missing one can raise its own prompt.
        EinstVerzeichnis(Einst.VDaten)
        EinstVerzeichnis(Einst.VExport)
        EinstVerzeichnis(Einst.VMeldung)
        EinstVerzeichnis(Einst.VAktuell)
        EinstVerzeichnis(Einst.VKunden)
        EinstVerzeichnis(Einst.VLeitr) 'ab v-13
    End Sub

    Function NextAutoBaud() As Short
        Dim bBit As Long
        ' Scans from bit 7 down to bit 1 and returns the index of the highest set bit. Bit 0 is
        ' never tested, so an AutoBaud of 1 returns 0. Example: AutoBaud 20 has bits 4 and 2 set,
        ' so the result is 4.
        For jj As Short = K_AutoBaud To 1 Step -1
            bBit = CLng(2 ^ jj)
            If (AutoBaud And bBit) <> 0 Then
                Return jj
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Load settings
    ''' </summary>
    Function SettingsLaden() As TSettingsTyp
        Dim sBuffer As New System.Text.StringBuilder(13)
        ' A malformed INI value makes its assignment fail silently, so that property keeps its
        ' TSettingsTyp initial value and reading continues.
        On Error Resume Next
        Dim pSettings As New TSettingsTyp, sSection As String, IniVon As Date, k As Short

        sSection = "Settings"
        ' Any nonzero value counts as True; a missing key reads as 1 and therefore as True.
        pSettings.MainState = Kernel32.GetPrivateProfileInt(sSection, "MainState", 1, _sIniFile) <> 0 ' returnZahl <> 0 = True
        pSettings.MainLeft = CShort(Kernel32.GetPrivateProfileInt(sSection, "MainLeft", 705, _sIniFile)) 'returnZahl
        pSettings.MainTop = CShort(Kernel32.GetPrivateProfileInt(sSection, "MainTop", 570, _sIniFile)) 'returnZahl
        pSettings.AnzeigeHeight = CShort(Kernel32.GetPrivateProfileInt(sSection, "AnzeigeHeight", 6870, _sIniFile)) 'returnZahl
        pSettings.AnzeigeSHeight = CShort(Kernel32.GetPrivateProfileInt(sSection, "AnzeigeSHeight", 6885, _sIniFile)) 'returnZahl

        ' The default start is day 1 of the previous month, and January rolls back to December of
        ' the prior year.
        IniVon = Today.AddMonths(-1)
        IniVon = New Date(IniVon.Year, IniVon.Month, 1)
        sSection = "Abruf"
        ' Dates are stored as dd.MM.yyyy under the invariant culture, the same format
        ' AbrufSettingsSichern writes.
        pSettings.EVon = Date.ParseExact(IniFileUtils.ReadConfigString(_sIniFile, sSection, "Von", IniVon.ToString(C_DTFormat), True), C_DTFormat, System.Globalization.CultureInfo.InvariantCulture)
        pSettings.EBis = Date.ParseExact(IniFileUtils.ReadConfigString(_sIniFile, sSection, "Bis", Today.ToString(C_DTFormat), True), C_DTFormat, System.Globalization.CultureInfo.InvariantCulture)
        pSettings.EGer = Short.Parse(IniFileUtils.ReadConfigString(_sIniFile, sSection, "Ger", "0", True))
        ' EGer is kept only within 0..11.
        If pSettings.EGer < 0 Or pSettings.EGer >= 12 Then
            pSettings.EGer = 0
        End If
        ' Reads one key per channel, Kan0 up to Kan4, matching the length of EKan.
        For k = 0 To CShort(pSettings.EKan.Length - 1)
            pSettings.EKan(k) = Kernel32.GetPrivateProfileInt(sSection, String.Format("Kan{0}", k), 0, _sIniFile) <> 0 ' returnZahl <> 0 = True
        Next
        Return pSettings
    End Function

    ''' <summary>
    ''' Saves the Window Settings
    ''' </summary>
    ''' <param name="pSettings"></param>
    Sub WinSettingsSichern(ByVal pSettings As TSettingsTyp)
        Dim sSection As String

        ' A missing settings object writes nothing.
        If pSettings Is Nothing Then Exit Sub

        Try
            sSection = "Settings"
            ' Writes 1 or 0, which SettingsLaden reads back through GetPrivateProfileInt as
            ' nonzero or zero.
            IniFileUtils.WriteConfigString(_sIniFile, sSection, "MainState", If(pSettings.MainState, "1", "0")) 'True = 1
            IniFileUtils.WriteConfigString(_sIniFile, sSection, "MainLeft", pSettings.MainLeft.ToString())
            IniFileUtils.WriteConfigString(_sIniFile, sSection, "MainTop", pSettings.MainTop.ToString())
            IniFileUtils.WriteConfigString(_sIniFile, sSection, "AnzeigeHeight", pSettings.AnzeigeHeight.ToString())
            IniFileUtils.WriteConfigString(_sIniFile, sSection, "AnzeigeSHeight", pSettings.AnzeigeSHeight.ToString())

        Catch ex As Exception
            MsgBox(tFbSD & vbLf & _sIniFile, MsgBoxStyle.Critical, "INI-Datei speichern")
        End Try
    End Sub
    ''' <summary>
    ''' Saves the Abruf Settings
    ''' </summary>
    ''' <param name="pSettings"></param>
    Sub AbrufSettingsSichern(ByVal pSettings As TSettingsTyp)
        Dim sSection As String, k As Short

        If pSettings Is Nothing Then Exit Sub

        Try
            sSection = "Abruf"
            IniFileUtils.WriteConfigString(_sIniFile, sSection, "Von", pSettings.EVon.ToString(C_DTFormat))
            IniFileUtils.WriteConfigString(_sIniFile, sSection, "Bis", pSettings.EBis.ToString(C_DTFormat))
            IniFileUtils.WriteConfigString(_sIniFile, sSection, "Ger", pSettings.EGer.ToString)
            ' Writes the same Kan0..Kan4 keys that SettingsLaden reads.
            For k = 0 To CShort(pSettings.EKan.Length - 1)
                IniFileUtils.WriteConfigString(_sIniFile, sSection, String.Format("Kan{0}", k), If(pSettings.EKan(k), "1", "0")) 'True = 1
            Next
        Catch ex As Exception
            MsgBox(tFbSD & vbLf & _sIniFile, MsgBoxStyle.Critical, "INI-Datei speichern")
        End Try
    End Sub

    ''' <summary>
    ''' License summary filled by InfoLaden; Firma may contain a CRLF between its two name lines.
    ''' </summary>
    Structure LizTyp
        Dim Firma As String
        Dim Anzahl As Short
        Dim DGültig As Boolean
        Dim GDatum As Date
    End Structure

    ''' <summary>
    ''' Record written and read as one binary block, so adding, removing or reordering fields
    ''' changes what older files decode to. The fields after Vers are the ones EinstLaden defaults
    ''' by version.
    ''' </summary>
    Structure EinstTyp
        Dim DPort As Short
        Dim DBaud As Short
        Dim MPort As Short
        Dim MIni1 As String
        Dim MIni2 As String
        Dim MTon As Integer
        Dim MAmt As String
        Dim MTry As Short
        Dim MWaitW As Short

        Dim VDaten As String
        Dim VExport As String
        Dim VMeldung As String
        Dim VAktuell As String

        Dim SOben As Single
        ''' <summary>
        ''' The Twips fields are derived from their centimetre values at 567 twips per cm.
        ''' </summary>
        Dim SObenTwips As Short
        Dim SLinks As Single
        Dim SLinksTwips As Short
        Dim SSize As Short
        Dim SSizeDots As Short
        Dim SAbstand As Short
        Dim SAbstandTwips As Short

        Dim Namensgebung As Short

        Dim MWaitA As Short
        Dim ATgw As Short

        Dim EVonAlt As Date
        Dim EBisAlt As Date
        Dim EGeraetAlt As Short
        ''' <summary>
        ''' Bound 5 means six elements in the file layout, and Initialize must ReDim to the same
        ''' bound.
        ''' </summary>
        <VBFixedArray(5)>
        Dim EKanalAlt() As Boolean


        Dim Vers As Short
        Dim bDBlue As Boolean
        Dim VKunden As String
        Dim VLeitr As String
        Dim bAllgRoll As Boolean 'war positiv

        'ab kVers 15
        Dim MEnde As Short

        Public Sub Initialize()
            ReDim EKanalAlt(5)
        End Sub

    End Structure
    ''' <summary>
    '''structure to save Window/Abruf Settings
    ''' </summary>
    Public Class TSettingsTyp
        ''' <summary>
        ''' SettingsLaden passes its own fallbacks for missing keys, so these initial values survive
        ''' only when a read fails. Weckpause and Wartezeit_Timer1 are neither read nor written
        ''' here.
        ''' </summary>
        Public Property MainState As Boolean = False
        Public Property MainLeft As Short = 10
        Public Property MainTop As Short = 10
        Public Property AnzeigeHeight As Short = 420
        Public Property AnzeigeSHeight As Short = 420
        Public Property EVon As Date = Nothing
        Public Property EBis As Date = Nothing
        Public Property EGer As Short = 0
        ''' <summary>
        ''' Five channels, all initially off, which gives the keys Kan0..Kan4.
        ''' </summary>
        Public Property EKan As BitArray = New BitArray(5, False)
        Public Property Weckpause As Single
        Public Property Wartezeit_Timer1 As Short
    End Class

End Module
