' Binds the native MOTE_DLL.dll through Platform Invoke and wraps its functions for AuftragTyp
' records, with the same round trip as MoTeAswDll. The record is serialized with GetAuftragData,
' the DLL reads and rewrites a StringBuilder buffer, and the reply is parsed back with
' SetAuftragData. The exported names differ from the .NET names, and some record wrappers share
' their import's name while others are renamed, so the argument type decides which overload runs.
' The class keeps no state between calls.
Option Explicit On

Imports System.Runtime.InteropServices

Public Class MoTeDll
    ''' <summary>
    ''' Half the capacity used by MoTeAswDll. The native function sees a 1024-character buffer
    ''' unless the serialized record is already longer, in which case the capacity grows to fit it.
    ''' </summary>
    Private Const C_StringLength As Integer = 1024
    Private Const C_DLLName As String = "MOTE_DLL.dll"

    ''' <summary>
    ''' EntryPoint maps each .NET name to its export, e.g. AswVersion calls AuswertungVersion.
    ''' IndexNew and IndexAdd keep the exported names unchanged.
    ''' </summary>
    <DllImport(C_DLLName, EntryPoint:="AuswertungVersion", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswVersion(ByVal sRetVal As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="AuswertungInfo", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswInfo(ByVal sData As System.Text.StringBuilder)
    End Sub

    ''' <summary>
    ''' AuswertungInfoExcel has no counterpart among the MoTeAswDll imports.
    ''' </summary>
    <DllImport(C_DLLName, EntryPoint:="AuswertungInfoExcel", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswInfoExcel(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="AuswertungExcel", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswExcel(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="AuswertungMonat", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswMonat(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="AuswertungLast", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswLast(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="IndexNew", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswIndexNew(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="IndexAdd", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswIndexAdd(ByVal sData As System.Text.StringBuilder)
    End Sub
#Region " class functions "

    ''' <summary>
    ''' Passes an empty 1024-character buffer that the DLL fills with its version text.
    ''' </summary>
    Public Shared Function Version() As String
        Dim sb As New System.Text.StringBuilder(C_StringLength)
        AswVersion(sb)
        Return sb.ToString
    End Function

    Public Shared Sub AswInfo(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        ' The serialized record seeds the buffer, and the DLL reads its input from and writes its
        ' reply into this same buffer.
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswInfo(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

    Public Shared Sub AswInfoExcel(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswInfoExcel(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

    Public Shared Sub IndexNew(ByVal pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswIndexNew(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

    Public Shared Sub IndexAdd(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswIndexAdd(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

    ''' <summary>
    ''' Record-level wrapper for the AswExcel import. This class has no AswExcel overload taking a
    ''' record, so callers use this name.
    ''' </summary>
    Public Shared Sub AuswertungExcel(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswExcel(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

    ''' <summary>
    ''' Like AuswertungExcel, this wraps the AswMonat import under a different name.
    ''' </summary>
    Public Shared Sub AuswertungMonat(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswMonat(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

    ''' <summary>
    ''' Overloads the AswLast import by parameter type. The inner call, with a StringBuilder,
    ''' resolves to the native AuswertungLast rather than back to this Sub.
    ''' </summary>
    Public Shared Sub AswLast(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswLast(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub



#End Region ' class functions

End Class
