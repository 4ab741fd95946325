Imports System.ComponentModel
Imports System.Configuration.Install
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.IO

''' <summary>
''' Runs after installation to prepare the shared MoTe data folder, a folder named MoTe inside the
''' directory from PathUtils.GetGlobalDataDir. OnAfterInstall creates that folder, grants everyone
''' inheritable full control over it and then calls SetFileAccess. SetFileAccess looks for an
''' earlier MoTe.exe registered in the machine's App Paths and, for an older installation, tells the
''' user where data is stored from now on. All steps write to a log file in the same folder.
''' Install, Commit and Rollback only pass through to the base installer.
''' </summary>
<RunInstaller(True)>
Public Class InstallHelper
    Inherits Installer

    ' Der Designer benötigt diese Deklaration.
    Private components As System.ComponentModel.IContainer
    Private _sGlobalDataDir As String
    Private _sProgramDataDir As String

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Hinweis: Die folgende Methode ist für den Designer erforderlich.
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Private Sub GrantAccess(ByVal fullPath As String)
        ' Quelle: http://stackoverflow.com/questions/4718576/add-fullcontrol-rights-to-bulksecurity-in-c-sharp

        Dim dInfo As DirectoryInfo = New DirectoryInfo(fullPath)
        Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()
        ' The world SID grants Everyone full control. Because of InheritOnly, the rule applies
        ' only to subfolders and files created below the folder, not to the folder entry itself.
        dSecurity.AddAccessRule(New FileSystemAccessRule(New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing), FileSystemRights.FullControl, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.InheritOnly, AccessControlType.Allow))
        dInfo.SetAccessControl(dSecurity)
    End Sub

    Private Sub ShowMessage()
        Dim sMsg As String = $"Um die Sicherheit Ihrer Daten und Programme zu gewährleisten und den Zugriff zu gewährleisten, werden die Daten künftig im Verzeichnis '{_sProgramDataDir}' gespeichert."
        Dim sTitle As String = "Automatische Datenübernahme bei Update"
        ' MsgBoxSetForeground brings the notice in front of the installer window.
        MsgBox(sMsg, MsgBoxStyle.MsgBoxSetForeground, sTitle)
    End Sub

    Public Sub LogPrint(sMsg As String)
        ' Every log line from this installer goes to one file, MoTeInstall.log, inside the program
        ' data folder.
        MyLogging.WriteLogfile(Path.Combine(_sProgramDataDir, "MoTeInstall.log"), sMsg)
    End Sub

    Private Sub SetFileAccess()

        LogPrint("MoTe-Installation gestartet: " & _sProgramDataDir)

        ' The default value of the App Paths key holds the full path of a previously registered
        ' MoTe.exe.
        Dim icPfad As Object = RegistryUtils.GetRegValue(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\MoTe.exe", "")
        If String.IsNullOrEmpty(icPfad) = False Then
            LogPrint("vorhandene VB6-Installation gefunden: " & icPfad)
            Dim sDir As String = Path.GetDirectoryName(icPfad)
            ' This is a plain substring test, so a path such as C:\Program Files
            ' (x86)\MoTe\MoTe.exe counts as an (x86) installation.
            If sDir.Contains(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)) Then
                LogPrint("In (x86): " & sDir)
                ' The value "VB6" is passed as the fallback, so an ini without a recorded Version
                ' is treated as an installation not yet updated to .NET.
                Dim sVersion As String = IniFileUtils.ReadConfigString(Path.Combine(_sProgramDataDir, "MoTe.ini"), "MoTe", "Version", "VB6", False)
                If sVersion = "VB6" Then
                    LogPrint("Noch kein DOTNET")
                    Me.ShowMessage()
                Else
                    LogPrint("DOTNET Inst. vorhanden Version: " & sVersion)
                End If
            Else
                LogPrint("Nicht in (x86): " & sDir)
            End If
        End If
    End Sub  ' SetFileAccess

    Public Sub New()
        MyBase.New()
        _sGlobalDataDir = PathUtils.GetGlobalDataDir
        _sProgramDataDir = Path.Combine(PathUtils.GetGlobalDataDir(), "MoTe")
    End Sub

    Public Overrides Sub Install(ByVal savedState As IDictionary)
        MyBase.Install(savedState)
    End Sub

    Public Overrides Sub Commit(ByVal savedState As IDictionary)
        MyBase.Commit(savedState)
    End Sub

    Protected Overrides Sub OnAfterInstall(ByVal savedState As IDictionary)
        MyBase.OnAfterInstall(savedState)
        LogPrint($"Pfadzugriffe werden gesetzt: '{_sProgramDataDir}'")
        ' The folder must exist before GrantAccess reads and rewrites its access control list.
        ' CreateDirectory leaves an existing folder untouched.
        Directory.CreateDirectory(_sProgramDataDir)
        GrantAccess(_sProgramDataDir)
        SetFileAccess()
    End Sub  ' OnAfterInstall

    Public Overrides Sub Rollback(ByVal savedState As IDictionary)
        MyBase.Rollback(savedState)
    End Sub

End Class
