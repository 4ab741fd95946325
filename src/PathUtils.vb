''' <summary>
''' Folders of the program's data: the vendor's global data folder under the common application
''' data folder, and the program's own folder in it.
''' </summary>
Public Class PathUtils
    Public Shared Function GetGlobalDataDir() As String
        Return System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Vendor")
    End Function

    Public Shared Function GetProgramDataDir() As String
        Return System.IO.Path.Combine(GetGlobalDataDir(), "MoTe")
    End Function
End Class
