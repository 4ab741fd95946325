''' <summary>
''' Appends dated lines to log files; exceptions go to MoTe.log in the data folder.
''' </summary>
Public Module MyLogging
    Public Sub WriteLogfile(ByVal sFile As String, ByVal sText As String)
        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(sFile))
        System.IO.File.AppendAllText(sFile, Now.ToString("dd.MM.yyyy HH:mm:ss") & " " & sText & vbCrLf)
    End Sub

    Public Sub WriteExceptionLog(ByVal ex As Exception)
        WriteLogfile(System.IO.Path.Combine(IniFileUtils.GetConfigFilePath(), "MoTe.log"), ex.ToString())
    End Sub
End Module
