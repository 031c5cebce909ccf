''' <summary>
''' Writes a fixed changelog into the text box when the window loads. Only the heading line is built
''' from the running assembly's version, so it follows each build while the bullet list stays as
''' written; Tools.SetDarkMode runs only when DarkMode is on.
''' </summary>
Public Class Changelog

    Private Sub Changelog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox_changelog.Text = "Version " & My.Application.Info.Version.ToString() & Environment.NewLine &
            "- Three tabs of named quick clips, kept in data\qcbs1.txt to data\qcbs3.txt" & Environment.NewLine &
            "- Copy, add, edit, delete and reorder clips" & Environment.NewLine &
            "- Tray menu with Quick Select, and Alt hotkeys" & Environment.NewLine &
            "- Backup, restore, import, export, settings and debug log"
        If My.Settings.DarkMode Then
            Tools.SetDarkMode()
        End If
    End Sub

End Class
