Public Class DebugLog

    Private Sub DebugLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The same file that Tools.Log writes today.
        Dim logfile As String = System.IO.Path.Combine(Main.logPath, "qcbs_log_" & DateTime.Now.ToString("yyyyMMdd") & ".txt")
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
