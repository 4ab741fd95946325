''' <summary>
''' Gathers kernel32 entry points as shared P/Invoke methods and Declare statements, together with
''' the structures they fill. Callers use them to read and write INI-style profile files, read local
''' and UTC time, get or set the current directory, manage global atoms, and query the OS version
''' and locale settings.
''' </summary>
Public Class Kernel32
#Region "Declarations"

    ''' <summary>
    ''' GetVersionEx fills this structure, and the Win32 call needs dwOSVersionInfoSize set to the
    ''' marshaled size, for example from Marshal.SizeOf, beforehand; szCSDVersion travels as an
    ''' inline 128-character buffer.
    ''' </summary>
    Public Structure OSVERSIONINFOEX
        Public dwOSVersionInfoSize As Integer
        Public dwMajorVersion As Integer
        Public dwMinorVersion As Integer
        Public dwBuildNumber As Integer
        Public dwPlatformId As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Public szCSDVersion As String
        Public wServicePackMajor As UInt16
        Public wServicePackMinor As UInt16
        Public wSuiteMask As UInt16
        Public wProductType As Byte
        Public wReserved As Byte
    End Structure

    ''' <summary>
    ''' Eight 16-bit fields in Win32 order, laid out sequentially so GetLocalTime and GetSystemTime
    ''' write straight into them; wDayOfWeek counts from 0 for Sunday.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential)>
    Public Structure SYSTEMTIME
        Public wYear As Short
        Public wMonth As Short
        Public wDayOfWeek As Short
        Public wDay As Short
        Public wHour As Short
        Public wMinute As Short
        Public wSecond As Short
        Public wMilliseconds As Short
    End Structure
    ''' <summary>
    ''' Passing 0 for both key and value sends null pointers, which makes WritePrivateProfileString
    ''' remove the whole section.
    ''' </summary>
    Declare Function DeletePrivateProfileSection Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal Section As String, ByVal NoKey As Integer, ByVal NoSetting As Integer, ByVal FileName As String) As Integer
    ''' <summary>
    ''' A null value with a real key removes only that key from the section.
    ''' </summary>
    Declare Function DeletePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal Section As String, ByVal key As String, ByVal NoSetting As Integer, ByVal FileName As String) As Integer

    ''' <summary>
    ''' Returns lpDefault when the key is missing.
    ''' </summary>
    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetPrivateProfileInt", SetLastError:=True)>
    Public Shared Function GetPrivateProfileInt(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As Integer, ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' The caller allocates and frees the unmanaged buffer; it receives key=value entries separated
    ''' by null characters and ended by a double null, and the result counts the characters copied.
    ''' </summary>
    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetPrivateProfileSection", SetLastError:=True)>
    Public Shared Function GetPrivateProfileSection(ByVal lpAppName As String, ByVal lpszReturnBuffer As IntPtr, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function

    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetPrivateProfileSectionNames")>
    Public Shared Function GetPrivateProfileSectionNames(ByVal lpszReturnBuffer As IntPtr, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' The StringBuilder needs a capacity of at least nSize; the result counts the characters
    ''' copied without the terminating null.
    ''' </summary>
    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetPrivateProfileString", SetLastError:=True)>
    Public Shared Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' lpString replaces the section's contents with null-separated key=value pairs.
    ''' </summary>
    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="WritePrivateProfileSection", SetLastError:=True)>
    Public Shared Function WritePrivateProfileSection(ByVal lpAppName As String, ByVal lpString As String, ByVal lpFileName As String) As Boolean
    End Function

    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="WritePrivateProfileString", SetLastError:=True)>
    Public Shared Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Boolean
    End Function

    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="Sleep", SetLastError:=True)>
    Public Shared Sub Sleep(ByVal MilliSeconds As UInt32)
    End Sub

    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetLocalTime", SetLastError:=True)>
    Public Shared Sub GetLocalTime(ByRef lpSystemTime As SYSTEMTIME)
    End Sub

    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetSystemTime", SetLastError:=True)>
    Public Shared Sub GetSystemTime(ByRef lpSystemTime As SYSTEMTIME)
    End Sub

    ''' <summary>
    ''' If the buffer is too small, the result is the needed length including the terminating null,
    ''' not the copied length.
    ''' </summary>
    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetCurrentDirectory", SetLastError:=True)>
    Public Shared Function GetCurrentDirectory(ByVal nBufferLength As Integer, ByVal lpBuffer As System.Text.StringBuilder) As Integer
    End Function

    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="SetCurrentDirectory", SetLastError:=True)>
    Public Shared Function SetCurrentDirectory(ByVal lpPathName As String) As Boolean
    End Function


    ''' <summary>
    ''' Adding an existing string raises its reference count, and GlobalDeleteAtom lowers it, so
    ''' each add needs a matching delete; 0 means failure.
    ''' </summary>
    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GlobalAddAtom", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Public Shared Function GlobalAddAtom(ByVal lpString As String) As UInt16
    End Function

    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GlobalDeleteAtom", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Public Shared Function GlobalDeleteAtom(ByVal nAtom As UInt16) As UInt16
    End Function

    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetVersionEx", SetLastError:=True)>
    Public Shared Function GetVersionEx(ByRef osvi As OSVERSIONINFOEX) As Boolean
    End Function


    Declare Function lstrcat Lib "kernel32" Alias "lstrcatA" (ByVal lpString1 As String, ByVal lpString2 As String) As Integer
    ''' <summary>
    ''' The ByVal String buffer must be pre-filled to cchData characters; the result includes the
    ''' terminating null.
    ''' </summary>
    Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" _
      (ByVal Locale As Integer, _
       ByVal LCType As Integer, _
       ByVal lpLCData As String, _
       ByVal cchData As Integer) As Integer

    Declare Function GetUserDefaultLCID Lib "kernel32" () As Integer
#End Region

End Class
