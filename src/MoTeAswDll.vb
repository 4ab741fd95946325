' Exposes functions of the native MOTE_ASW.dll through Platform Invoke and wraps them for
' AuftragTyp records. Each record wrapper serializes the record with AuftragUtils.GetAuftragData
' and places the text in a StringBuilder, which the native function reads and rewrites in place.
' The reply is then parsed back into the same record with SetAuftragData. The wrappers overload
' the raw imports by parameter type, so a call with a StringBuilder reaches the DLL and a call
' with a record reaches the wrapper.
Option Explicit On

Imports System.Runtime.InteropServices

Public Class MoTeAswDll
    ''' <summary>
    ''' Capacity in characters of the buffer handed to the native side. The DLL sees a buffer of
    ''' this size unless the serialized record is already longer, in which case the capacity grows
    ''' to fit it.
    ''' </summary>
    Private Const C_StringLength As Integer = 2048
    Private Const C_DLLName As String = "MOTE_ASW.dll"

    ''' <summary>
    ''' Every import uses StdCall and ANSI strings, so a StringBuilder argument is marshaled as an
    ''' in/out character buffer that the native code can both read and overwrite. SetLastError lets
    ''' callers read Marshal.GetLastWin32Error after a call.
    ''' </summary>
    <DllImport(C_DLLName, EntryPoint:="AswVersion", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswVersion(ByVal sRetVal As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="AswInfo", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswInfo(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="AswExcel", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswExcel(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="AswMonat", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswMonat(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="AswLast", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswLast(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="IndexNew", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswIndexNew(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="IndexAdd", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub AswIndexAdd(ByVal sData As System.Text.StringBuilder)
    End Sub

    <DllImport(C_DLLName, EntryPoint:="AddXmlIndex", SetLastError:=True, CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub IndexAdd_Asw(ByVal sData As System.Text.StringBuilder)
    End Sub

#Region " class functions "

    Public Shared Function AswVersion() As String
        ' Passes an empty buffer that the DLL fills with its version text.
        Dim sb As New System.Text.StringBuilder(C_StringLength)
        AswVersion(sb)
        Return sb.ToString
    End Function

    Public Shared Sub AswInfo(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        ' Seeds the buffer with the serialized record and sets the capacity to C_StringLength. For
        ' example, a 300-character record leaves room for a reply of up to 2048 characters.
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswInfo(sb)

        ' Writes the DLL's reply back into pAuftrag, which is passed ByRef so the caller sees the
        ' updated record.
        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)

    End Sub

    Public Shared Sub AswExcel(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswExcel(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

    Public Shared Sub AswMonat(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswMonat(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

    Public Shared Sub AswLast(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        AswLast(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

    Public Shared Sub IndexAdd(ByRef pAuftrag As MoTe.ModAuswert_AuftragTyp.AuftragTyp)
        Dim data As String = MoTe.AuftragUtils.GetAuftragData(pAuftrag)

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(data, C_StringLength)
        ' Goes through IndexAdd_Asw to the AddXmlIndex entry point, not to the IndexAdd entry
        ' point that is imported as AswIndexAdd.
        IndexAdd_Asw(sb)

        AuftragUtils.SetAuftragData(sb.ToString(), pAuftrag)
    End Sub

#End Region ' class functions

End Class
