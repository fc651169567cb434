' Stand-in for the Windows Script Host's "WScript.Shell" COM object, which this machine does not
' have. Compiled into AppAssist, where CreateObject("WScript.Shell") finds it by its ProgId. Only
' the members that FrmAssist.CreateShortcutOnDesktop calls: the desktop folder, and a shortcut
' whose Save writes its four values, one name=value a line, at its path.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell
    ''' <summary>The user's desktop folder, made if this machine has none, as Windows always has one.</summary>
    Public Function SpecialFolders(name As String) As String
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Directory.CreateDirectory(desktop)
        Return desktop
    End Function

    Public Function CreateShortcut(path As String) As WshShortcut
        Return New WshShortcut(path)
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly FullName As String
    Public Property TargetPath As String
    Public Property WorkingDirectory As String
    Public Property WindowStyle As Integer
    Public Property Description As String

    Public Sub New(path As String)
        FullName = path
    End Sub

    Public Sub Save()
        File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "WorkingDirectory=" & WorkingDirectory,
                                      "WindowStyle=" & WindowStyle, "Description=" & Description})
    End Sub
End Class
