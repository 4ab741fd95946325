' Exposes exports of the native MOTE_DLL library as shared methods, each passing an AuftragTyp
' structure by reference so the native code reads the caller's structure and can write results
' back into it.
Imports System.Runtime.InteropServices


Public Class DllFunctions
    <DllImport("MOTE_DLL", EntryPoint:="_AuswertungInfo@4", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, PreserveSig:=True)>
    Public Shared Sub AuswertungInfo(ByRef A As ModAuswert_AuftragTyp.AuftragTyp)

    End Sub
    <DllImport("MOTE_DLL", EntryPoint:="_AuswertungInfoExcel@4", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, PreserveSig:=True)>
    Public Shared Sub AuswertungInfoExcel(ByRef A As ModAuswert_AuftragTyp.AuftragTyp)

    End Sub
    <DllImport("MOTE_DLL", EntryPoint:="_AuswertungExcel@4", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, PreserveSig:=True)>
    Public Shared Sub AuswertungExcel(ByRef A As ModAuswert_AuftragTyp.AuftragTyp)

    End Sub
    <DllImport("MOTE_DLL", EntryPoint:="_AuswertungMonat@4", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, PreserveSig:=True)>
    Public Shared Sub AuswertungMonat(ByRef A As ModAuswert_AuftragTyp.AuftragTyp)

    End Sub
    <DllImport("MOTE_DLL", EntryPoint:="_AuswertungLast@4", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, PreserveSig:=True)>
    Public Shared Sub AuswertungLast(ByRef A As ModAuswert_AuftragTyp.AuftragTyp)

    End Sub

    ''' <summary>
    ''' As with every method here, SetLastError lets the caller read the native error code through
    ''' Marshal.GetLastWin32Error right after the call.
    ''' </summary>
    <DllImport("MOTE_DLL", EntryPoint:="_IndexNew@4", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, PreserveSig:=True)>
    Public Shared Sub IndexNew(ByRef A As ModAuswert_AuftragTyp.AuftragTyp)

    End Sub
    <DllImport("MOTE_DLL", EntryPoint:="_IndexAdd@4", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True, PreserveSig:=True)>
    Public Shared Sub IndexAdd(ByRef A As ModAuswert_AuftragTyp.AuftragTyp)

    End Sub
End Class
