' Wraps the native HTDll library for talking to the EHT device. EhtSetup stores the data path and
' COM port in the shared Eht structure. EhtComm then sends a command together with that path and
' port, copies whatever the DLL writes back into Eht, and returns the reply cut at its first null
' character. EhtSetup must therefore run before EhtComm is called.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.Path
Imports System.Runtime.InteropServices
Imports System.Text

Module ModEht

    '14.11.03, Anfang
    Public Eht As EhtTyp

    'DLL from 14.02.07
    Private Const K_DLLVersErwartet As Double = 1.1

    Public EhtDLLVersion As String

    ''' <summary>
    ''' Returns the text before the first Chr(0), or the whole string if there is none. For
    ''' "OK"&amp;Chr(0)&amp;"x", j stops at 3 and the result is "OK"; an empty string gives "".
    ''' </summary>
    Private Function StringToB(ByVal S As String) As String
        Dim j As Short
        j = 1
        While j <= Len(S)
            If Mid(S, j, 1) = Chr(0) Then Exit While
            j = CShort(j + 1)
        End While
        StringToB = Left(S, j - 1)
    End Function

    Public Function EhtComm(ByRef sBef As String) As String
        ' The DLL expects a null-terminated command.
        Eht.sBef = sBef & Chr(0)
        ' Each buffer holds the command, path and port set up by EhtSetup, with room for 256
        ' characters, which the DLL fills.
        Dim Bef As New StringBuilder(Eht.sBef, 256)
        Dim Pfad As New StringBuilder(Eht.sPfad, 256)
        Dim Port As New StringBuilder(Eht.sPort, 256)
        Dim RetVal As New StringBuilder(256)
        ' StringBuilders let the DLL write into all four buffers; their contents are copied back
        ' into Eht afterwards.
        HTDll.HtComm(Bef, Pfad, Port, RetVal)
        Eht.sBef = Bef.ToString()
        Eht.sPfad = Pfad.ToString()
        Eht.sPort = Port.ToString()
        Eht.sRetVal = RetVal.ToString()
        EhtComm = StringToB(Eht.sRetVal)

    End Function

    ' Die Übertragungsparameter einstellen.
    Public Sub EhtSetup()
        Eht.sPfad = Einst.VDaten & Chr(0)
        ' For example, DPort 2 gives "COM2" followed by Chr(0).
        Eht.sPort = "COM" & Einst.DPort.ToString & Chr(0)
    End Sub
    Public Sub EhtIni(ByVal frm As FrmMoTe)
        ' eine Fehleranzeige kommt etwas später.
        frm.mnuEhtEinlesen.Visible = False

        EhtDLLVersion = "HTDLL fehlt!" : Exit Sub

        On Error GoTo L1

        Dim RetVal As New StringBuilder(256)
        HTDll.HtGetVersion(RetVal)
        Eht.sRetVal = RetVal.ToString()

        EhtDLLVersion = StringToB(Eht.sRetVal)

        EhtDLLVersion = EntferneCrLf(EhtDLLVersion)
        If Val(Left(EhtDLLVersion, 5)) < K_DLLVersErwartet Then
            MsgBox("Falsche Version von HTDLL", MsgBoxStyle.Critical, "MoTe")
        End If
        EhtDLLVersion = "HTDLL V" & EhtDLLVersion

        Exit Sub
L1:
        ' eine Fehleranzeige kommt etwas später.
        frm.mnuEhtEinlesen.Visible = False
        EhtDLLVersion = "HTDLL fehlt!" : Exit Sub
        Resume Next
        '14.11.03, Ende

    End Sub
    ''' <summary>
    ''' Holds the last command, path, port and reply exchanged with HTDll; EhtSetup, EhtComm and
    ''' EhtIni all share the Eht instance.
    ''' </summary>
    Public Structure EhtTyp
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=10)> Public sBef As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=100)> Public sPfad As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=8)> Public sPort As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=50)> Public sRetVal As String
    End Structure
End Module
