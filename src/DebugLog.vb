''' <summary>
''' Shows the whole text of the file that Tools.LogFilePath names, or a hint about switching logging
''' on when that file does not exist yet, then applies dark mode if it is set.
''' </summary>
Public Class DebugLog

    Private Sub DebugLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim logfile As String = Tools.LogFilePath()
        If System.IO.File.Exists(logfile) Then
            TextBox_log.Text = System.IO.File.ReadAllText(logfile)
        Else
            TextBox_log.Text = "No debug log yet. Enable Debug Log in the settings to write one."
        End If
        If My.Settings.DarkMode Then
            Tools.SetDarkMode()
        End If
    End Sub

End Class
