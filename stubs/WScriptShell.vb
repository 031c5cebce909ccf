' Stand-in for the Windows shell's "WScript.Shell" object on machines that are not Windows (see
' the README). Tools.CreateShortCut and Tools.CreateAppShortCut make it with
' CreateObject("WScript.Shell") and use only CreateShortcut, TargetPath, WindowStyle and Save.
' Save writes the shortcut file at the given path, naming its target and window style.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell

    Public Function CreateShortcut(path As String) As WScriptShortcut
        Return New WScriptShortcut(path)
    End Function

End Class

Public Class WScriptShortcut
    Private ReadOnly shortcutPath As String

    Public Property TargetPath As String
    Public Property WindowStyle As Integer

    Public Sub New(path As String)
        shortcutPath = path
    End Sub

    Public Sub Save()
        IO.File.WriteAllText(shortcutPath, "[Shortcut]" & Environment.NewLine &
                             "TargetPath=" & TargetPath & Environment.NewLine &
                             "WindowStyle=" & WindowStyle & Environment.NewLine)
    End Sub

End Class
