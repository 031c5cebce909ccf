''' <summary>
''' Fills the About box when it loads. It shows the main window's icon as the logo, then the product
''' name, version and Main.webpage, and applies dark mode when My.Settings.DarkMode is set.
''' </summary>
Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LogoPictureBox.Image = Main.Icon.ToBitmap()
        TextBox_about.Text = My.Application.Info.ProductName & Environment.NewLine &
            "Version " & My.Application.Info.Version.ToString() & Environment.NewLine &
            Environment.NewLine & Main.webpage
        If My.Settings.DarkMode Then
            Tools.SetDarkMode()
        End If
    End Sub

End Class
