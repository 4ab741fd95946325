Imports System.Runtime.InteropServices

''' <summary>
''' Imports of the EHT transfer DLL; ModEht.EhtIni leaves before calling them.
''' </summary>
Public Class HTDll
    ''' <summary>
    ''' Each StringBuilder goes out as an Ansi buffer. The DLL writes its answer into sRetVal, so
    ''' the caller must give it enough Capacity.
    ''' </summary>
    <DllImport("HTDLL.dll", EntryPoint:="HtComm", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub HtComm(ByVal sBef As System.Text.StringBuilder, ByVal sPfad As System.Text.StringBuilder, ByVal sPort As System.Text.StringBuilder, ByVal sRetVal As System.Text.StringBuilder)
    End Sub

    ''' <summary>
    ''' Fills sRetVal the same way, sized by the caller.
    ''' </summary>
    <DllImport("HTDLL.dll", EntryPoint:="HtGetVersion", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub HtGetVersion(ByVal sRetVal As System.Text.StringBuilder)
    End Sub
End Class
