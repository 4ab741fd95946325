''' <summary>
''' INI files in the program's data folder, read and written through the kernel32 profile calls.
''' </summary>
Public Module IniFileUtils
    ''' <summary>
    ''' The data folder with a trailing separator; ModAuswert keeps index.xml there.
    ''' </summary>
    Public SysIniPath As String = GetConfigFilePath() & System.IO.Path.DirectorySeparatorChar

    Public Function GetConfigFilePath() As String
        Dim sPfad As String = PathUtils.GetProgramDataDir()
        If Not System.IO.Directory.Exists(sPfad) Then System.IO.Directory.CreateDirectory(sPfad)
        Return sPfad
    End Function

    Public Function GetIniFileName(ByVal sName As String) As String
        Return System.IO.Path.Combine(GetConfigFilePath(), If(String.IsNullOrEmpty(sName), "MoTe.ini", sName))
    End Function

    ''' <summary>
    ''' With bDefaultSchreiben a missing key is written with its default, so the file shows every
    ''' setting that was read.
    ''' </summary>
    Public Function ReadConfigString(ByVal sFile As String, ByVal sSection As String, ByVal sKey As String, ByVal sDefault As String, ByVal bDefaultSchreiben As Boolean) As String
        Const C_Fehlt As String = ChrW(1)
        Dim sb As New System.Text.StringBuilder(1024)
        Kernel32.GetPrivateProfileString(sSection, sKey, C_Fehlt, sb, sb.Capacity, sFile)
        If sb.ToString() <> C_Fehlt Then Return sb.ToString()
        If bDefaultSchreiben Then WriteConfigString(sFile, sSection, sKey, sDefault)
        Return sDefault
    End Function

    Public Sub WriteConfigString(ByVal sFile As String, ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
        Kernel32.WritePrivateProfileString(sSection, sKey, sValue, sFile)
    End Sub
End Module
