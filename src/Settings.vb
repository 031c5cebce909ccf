' Provides the settings window: it shows the stored user settings and writes each control change
' straight back to My.Settings, saving it at once. Some changes also act outside the form: the tab
' titles are pushed into Main's tab control, and the start-with-Windows option writes the current
' user's Run registry key. Import, export and backup move the three data files between Main's
' paths and a temporary folder. Import, export and backup also rely on Tools for unzipping,
' cleanup and toast notices. Closing the form asks Main and Tools to redraw, reposition and
' re-theme the main window.
Imports Microsoft.Win32
Public Class Settings

    ''' <summary>
    ''' Fills every control from My.Settings. Setting Checked or Text here fires the matching change
    ''' handler whenever the value differs from the designer default, so those handlers log, write
    ''' back the same value and save during loading.
    ''' </summary>
    Private Sub Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Tools.Log("userDarkMode : " & My.Settings.DarkMode)
        Tools.Log("enableQuickChange : " & My.Settings.EnableQuickChange)
        Tools.Log("enableToast : " & My.Settings.EnableToast)
        Tools.Log("appPosition : " & My.Settings.AppPosition)

        CheckBox_dark.Checked = My.Settings.DarkMode
        CheckBox_QuickChange.Checked = My.Settings.EnableQuickChange
        CheckBox_EnableToast.Checked = My.Settings.EnableToast
        ComboBox_AppPosition.Text = My.Settings.AppPosition
        CheckBox_startonwindows.Checked = My.Settings.StartWithWindows
        CheckBox_startminimized.Checked = My.Settings.StartMinimized
        CheckBox_enabledebuglog.Checked = My.Settings.DebugLog

        ' Each tab title assignment fires its TextChanged handler, so a stored empty title shows
        ' the "cannot be empty" message as the form opens.
        ComboBox_starttab.Text = My.Settings.StartTab
        TextBox_tab1title.Text = My.Settings.Tab1title
        TextBox_tab2title.Text = My.Settings.Tab2title
        TextBox_tab3title.Text = My.Settings.Tab3title

        CheckBox_enablestartupdate.Checked = My.Settings.CheckUpdatesOnStart
        CheckBox_useurlshort.Checked = My.Settings.UseUrlShort
        CheckBox_disabledocking.Checked = My.Settings.DisableDocking

        If My.Settings.DarkMode Then
            Tools.SetDarkMode()
        End If

        'mis-use textbox backcolor to set same backcolor as form backcolor but use textbox borderless properties
        Dim TxtbackColorName As String = BackColor.ToString()
        ' Color.ToString() gives "Color [Name]", so the name starts after the 7 characters of
        ' "Color [" and the closing "]" is dropped. For example, "Color [Control]" has length 15,
        ' and Substring(7, 7) gives "Control", which Color.FromName turns back into the named
        ' color.
        Dim StringLength As Integer = TxtbackColorName.Length()
        Dim TextBackColor As String = TxtbackColorName.Substring(7, StringLength - 8)
        TxtBox_Note.BackColor = Color.FromName(TextBackColor)

        'Hide all non screen related settings on start, then show if multiple screens attached and docking is enabled
        Tools.Log("Screen.AllScreens.Length : " & Screen.AllScreens.Length)
        ' The monitor picker appears only when more than one screen is attached and docking is not
        ' disabled. The list is filled from Tools.GetScreensList before the saved monitor name is
        ' put into the text.
        If Screen.AllScreens.Length > 1 And Not CheckBox_disabledocking.Checked Then
            ComboBox_dockingmonitor.Show()
            Label5.Show()
            ComboBox_dockingmonitor.Items.AddRange(Tools.GetScreensList())
            ComboBox_dockingmonitor.Text = My.Settings.DockingMonitor
        Else
            ComboBox_dockingmonitor.Hide()
            Label5.Hide()
        End If

    End Sub
    ''' <summary>
    ''' Like the other checkbox and combo handlers below, this copies the control value into
    ''' My.Settings, logs it and saves at once, so nothing depends on how the form closes.
    ''' </summary>
    Private Sub CheckBox_dark_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_dark.CheckedChanged
        My.Settings.DarkMode = CheckBox_dark.Checked
        Tools.Log("set userDarkMode : " & My.Settings.DarkMode)
        My.Settings.Save()

    End Sub

    Private Sub ComboBox_AppPosition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_AppPosition.SelectedIndexChanged
        My.Settings.AppPosition = ComboBox_AppPosition.Text
        Tools.Log("set appPosition : " & My.Settings.AppPosition)
        My.Settings.Save()

    End Sub

    Private Sub CheckBox_QuickChange_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_QuickChange.CheckedChanged
        My.Settings.EnableQuickChange = CheckBox_QuickChange.Checked
        Tools.Log("set enableQuickChange : " & My.Settings.EnableQuickChange)
        My.Settings.Save()

    End Sub

    Private Sub CheckBox_EnableToast_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_EnableToast.CheckedChanged
        My.Settings.EnableToast = CheckBox_EnableToast.Checked
        Tools.Log("set enableToast : " & My.Settings.EnableToast)
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Makes the main window pick up changes made here, such as position and theme, once this form
    ''' closes.
    ''' </summary>
    Private Sub Settings_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Main.Refresh()
        Tools.RefreshAppPosition()
        Tools.SetDarkMode()
    End Sub

    ''' <summary>
    ''' Keeps the registry in step with the setting. When checked, the program's executable path,
    ''' wrapped in quotes so paths with spaces survive, is written under the product name in the
    ''' current user's Run key. When unchecked, that value is removed.
    ''' </summary>
    Private Sub CheckBox_startonwindows_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_startonwindows.CheckedChanged
        My.Settings.StartWithWindows = CheckBox_startonwindows.Checked
        Tools.Log("set StartWithWindows : " & My.Settings.StartWithWindows)

        Dim appName As String = Application.ProductName
        Dim appPath As String = Application.ExecutablePath

        If My.Settings.StartWithWindows Then
            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            key.SetValue(appName, """" & appPath & """")
            key.Close()
        Else
            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' Passing False to DeleteValue means no exception is raised if the value is already
            ' absent, so unchecking twice is harmless.
            key.DeleteValue(appName, False)
            key.Close()
        End If

        My.Settings.Save()

    End Sub

    Private Sub CheckBox_startminimized_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_startminimized.CheckedChanged
        My.Settings.StartMinimized = CheckBox_startminimized.Checked
        Tools.Log("set StartMinimized : " & My.Settings.StartMinimized)
        My.Settings.Save()

    End Sub

    Private Sub Btn_about_Click(sender As Object, e As EventArgs) Handles Btn_about.Click
        About.Show()
    End Sub

    Private Sub Btn_help_Click(sender As Object, e As EventArgs) Handles Btn_help.Click
        Help.Show()
    End Sub

    Private Sub Btn_changelog_Click(sender As Object, e As EventArgs) Handles Btn_changelog.Click
        Changelog.Show()
    End Sub

    Private Sub Btn_shortcut_Click(sender As Object, e As EventArgs) Handles Btn_shortcut.Click
        ' The toast is shown only when CreateAppShortCut reports success.
        If Tools.CreateAppShortCut() Then Tools.ShowToast("Shortcut created", "Shortcut created on desktop", 3000)
    End Sub

    Private Sub Btn_Import_Click(sender As Object, e As EventArgs) Handles Btn_Import.Click

        Dim downloadPath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads"

        OpenFileDialog1.Filter = "ZIP Files (*.zip*)|*.zip"
        OpenFileDialog1.InitialDirectory = downloadPath
        ' Any dialog result other than Cancel goes on to the overwrite question. Yes replaces the
        ' three data files, No appends to them, and Cancel only logs.
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Select Case MsgBox("Import " & OpenFileDialog1.FileName & "?" & Environment.NewLine &
                       "Would you like to overwrite?" & Environment.NewLine &
                       "If no then import will add.",
                       vbYesNoCancel, "Import" & OpenFileDialog1.FileName)

                Case vbYes
                    Tools.UnzipImport(OpenFileDialog1.FileName)
                    ImportTemp(True)

                Case vbNo
                    Tools.UnzipImport(OpenFileDialog1.FileName)
                    ImportTemp(False)

                Case vbCancel
                    Tools.Log("Import cancled")

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Expects qcbs1.txt, qcbs2.txt and qcbs3.txt in Main.tempPath, placed there by
    ''' Tools.UnzipImport in the import path above. It then writes them over or onto Main.newPath1
    ''' to 3, reloads the three grids from the updated files and removes the temp folder.
    ''' </summary>
    Public Sub ImportTemp(Optional ClearBefore As Boolean = False)

        ' All three files are read before anything is written, so a missing temp file throws
        ' before any data file has been changed.
        Dim tempData1 As String = System.IO.File.ReadAllText(Main.tempPath & "\qcbs1.txt")
        Dim tempData2 As String = System.IO.File.ReadAllText(Main.tempPath & "\qcbs2.txt")
        Dim tempData3 As String = System.IO.File.ReadAllText(Main.tempPath & "\qcbs3.txt")

        ' With ClearBefore True the data files are replaced. With False the imported text is
        ' appended after the existing content, so entries already present can end up listed twice.
        If ClearBefore Then
            System.IO.File.WriteAllText(Main.newPath1, tempData1)
            System.IO.File.WriteAllText(Main.newPath2, tempData2)
            System.IO.File.WriteAllText(Main.newPath3, tempData3)
        Else
            System.IO.File.AppendAllText(Main.newPath1, tempData1)
            System.IO.File.AppendAllText(Main.newPath2, tempData2)
            System.IO.File.AppendAllText(Main.newPath3, tempData3)
        End If

        ' The grids are reloaded from the files just written, which keeps the display in step with
        ' the disk.
        Main.LoadQCBS(Main.newPath1, Main.DataGridView1)
        Main.LoadQCBS(Main.newPath2, Main.DataGridView2)
        Main.LoadQCBS(Main.newPath3, Main.DataGridView3)

        ' Cleanup comes last because the temp files are read at the start of this method.
        Tools.deleteTempDir()

    End Sub

    Private Sub Btn_Export_Click(sender As Object, e As EventArgs) Handles Btn_Export.Click
        Dim today As String = DateTime.Now.ToString("yyyyMMdd")
        ' The "N" format gives 32 hex digits with no dashes, so each export's temporary zip has
        ' its own name inside Main.tempPath.
        Dim randomstring As String = Guid.NewGuid.ToString("N")
        Dim tempExportFile As String = "/temp" & randomstring & ".zip"

        Dim downloadPath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads"

        My.Computer.FileSystem.CreateDirectory(Main.tempPath)
        ' The whole data folder is zipped into the temp folder first. The user's chosen location
        ' only receives it by a move after the save dialog confirms.
        System.IO.Compression.ZipFile.CreateFromDirectory(Main.dataPath, Main.tempPath & tempExportFile)

        SaveFileDialog1.Filter = "ZIP Files (*.zip*)|*.zip"
        ' The suggested name carries the current date as eight digits from the yyyyMMdd format.
        SaveFileDialog1.FileName = "QuickClipBoard_export_" & today & ".zip"
        SaveFileDialog1.InitialDirectory = downloadPath
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The move overwrites any file of the same name at the chosen path.
            My.Computer.FileSystem.MoveFile(Main.tempPath & tempExportFile, SaveFileDialog1.FileName, True)
            Tools.ShowToast("Data export done", "Data export has been completed", 3000)
        End If

        ' Runs whether or not the dialog was confirmed, so a cancelled export leaves its temporary
        ' zip to be removed along with the folder.
        Tools.deleteTempDir()

    End Sub

    Private Sub Btn_Backup_Click(sender As Object, e As EventArgs) Handles Btn_Backup.Click
        Tools.Log("**** Backup ****")

        ' One timestamp is shared by all three copies, so a backup set can be matched by its
        ' suffix. Two backups in the same second overwrite each other because CopyFile is told to
        ' overwrite.
        Dim timeStamp As String = DateTime.Now.ToString("yyyyMMddHHmmss")
        Dim fileName1 As String = "qcbs1_backup_" & timeStamp & ".txt"
        Dim filePath1 As String = System.IO.Path.Combine(Main.backupPath, fileName1)
        My.Computer.FileSystem.CopyFile(Main.newPath1, filePath1, True)

        Dim fileName2 As String = "qcbs2_backup_" & timeStamp & ".txt"
        Dim filePath2 As String = System.IO.Path.Combine(Main.backupPath, fileName2)
        My.Computer.FileSystem.CopyFile(Main.newPath2, filePath2, True)

        Dim fileName3 As String = "qcbs3_backup_" & timeStamp & ".txt"
        Dim filePath3 As String = System.IO.Path.Combine(Main.backupPath, fileName3)
        My.Computer.FileSystem.CopyFile(Main.newPath3, filePath3, True)

        Tools.ShowToast("Backtups created", "Backups created", 3000)

    End Sub

    ''' <summary>
    ''' An empty title is never stored. The message is shown, focus returns to the box and the last
    ''' saved title stays in effect. Any non-empty text renames the first tab of Main at once.
    ''' </summary>
    Private Sub TextBox_tab1title_TextChanged(sender As Object, e As EventArgs) Handles TextBox_tab1title.TextChanged
        If TextBox_tab1title.Text.Length() = 0 Then
            MsgBox("Tab 1 title cannot be empty, please try again")
            TextBox_tab1title.Select()
        Else
            My.Settings.Tab1title = TextBox_tab1title.Text
            Tools.Log("set Tab 1 title : " & My.Settings.Tab1title)
            Main.TabControl1.TabPages(0).Text = My.Settings.Tab1title
            My.Settings.Save()
        End If
    End Sub

    Private Sub TextBox_tab2title_TextChanged(sender As Object, e As EventArgs) Handles TextBox_tab2title.TextChanged
        If TextBox_tab2title.Text.Length() = 0 Then
            MsgBox("Tab 2 title cannot be empty, please try again")
            TextBox_tab2title.Select()
        Else
            My.Settings.Tab2title = TextBox_tab2title.Text
            Tools.Log("set Tab 2 title : " & My.Settings.Tab2title)
            ' The second box renames the tab at index 1.
            Main.TabControl1.TabPages(1).Text = My.Settings.Tab2title
            My.Settings.Save()
        End If
    End Sub

    Private Sub TextBox_tab3title_TextChanged(sender As Object, e As EventArgs) Handles TextBox_tab3title.TextChanged
        If TextBox_tab3title.Text.Length() = 0 Then
            MsgBox("Tab 3 title cannot be empty, please try again")
            TextBox_tab3title.Select()
        Else
            My.Settings.Tab3title = TextBox_tab3title.Text
            Tools.Log("set Tab 3 title : " & My.Settings.Tab3title)
            ' The third box renames the tab at index 2.
            Main.TabControl1.TabPages(2).Text = My.Settings.Tab3title
            My.Settings.Save()
        End If
    End Sub

    Private Sub Button_checkupdates_Click(sender As Object, e As EventArgs) Handles Button_checkupdates.Click
        System.Diagnostics.Process.Start("http://quickclipboard.example")
    End Sub

    ''' <summary>
    ''' Sends the running assembly version as curver to latest.php on the configured update server
    ''' and returns the server's reply text unchanged. With no declared return type, the result is
    ''' typed as Object.
    ''' </summary>
    Public Function checkForUpdates()
        Dim url = My.Settings.UpdateServerUrl & "/latest.php?curver=" & My.Application.Info.Version.ToString()
        Using myWebClient As New System.Net.WebClient
            Return myWebClient.DownloadString(url)
        End Using
    End Function

    ''' <summary>
    ''' Saves the server's download under a fixed name in the user's Downloads folder, overwriting
    ''' any earlier file of that name.
    ''' </summary>
    Public Sub downloadLatestUpdate()
        Dim downloadPath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads"
        Dim dl_url As String = My.Settings.UpdateServerUrl & "/latest.php?dl=1"
        My.Computer.Network.DownloadFile(dl_url, downloadPath & "\QuickClipBoard.zip")
    End Sub

    Public Sub doCheckForUpdates()
        Dim checkupdates As String = checkForUpdates()
        Tools.Log("checkupdates : " & checkupdates)
        ' Only the exact reply "new" counts as an update. Any other reply, including an empty one,
        ' shows nothing to the user.
        If checkupdates = "new" Then
            Dim answer As MsgBoxResult = MsgBox("New version available. Would you like to visit website?", vbYesNo, "Update available")
            If answer = vbYes Then
                System.Diagnostics.Process.Start("http://quickclipboard.example")
            End If
        End If
    End Sub

    Private Sub Button_restore_Click(sender As Object, e As EventArgs) Handles Button_restore.Click
        Restore.Show()
    End Sub

    Private Sub BtnDebugLog_Click(sender As Object, e As EventArgs) Handles BtnDebugLog.Click
        DebugLog.Show()
    End Sub

    Private Sub CheckBox_enabledebuglog_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_enabledebuglog.CheckedChanged
        My.Settings.DebugLog = CheckBox_enabledebuglog.Checked
        Tools.Log("set DebugLog : " & My.Settings.DebugLog)
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_enablestartupdate_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_enablestartupdate.CheckedChanged
        My.Settings.CheckUpdatesOnStart = CheckBox_enablestartupdate.Checked
        Tools.Log("set CheckUpdatesOnStart : " & My.Settings.CheckUpdatesOnStart)
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_useurlshort_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_useurlshort.CheckedChanged
        My.Settings.UseUrlShort = CheckBox_useurlshort.Checked
        Tools.Log("set UseUrlShort : " & My.Settings.UseUrlShort)
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_disabledocking_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_disabledocking.CheckedChanged
        My.Settings.DisableDocking = CheckBox_disabledocking.Checked
        Tools.Log("set DisableDocking : " & My.Settings.DisableDocking)
        My.Settings.Save()

    End Sub

    Private Sub ComboBox_starttab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_starttab.SelectedIndexChanged
        My.Settings.StartTab = ComboBox_starttab.Text
        Tools.Log("set StartTab : " & My.Settings.StartTab)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The saved value is the text of the chosen entry from the screen list filled in
    ''' Settings_Load.
    ''' </summary>
    Private Sub ComboBox_dockingmonitor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_dockingmonitor.SelectedIndexChanged
        My.Settings.DockingMonitor = ComboBox_dockingmonitor.Text
        Tools.Log("set DockingMonitor : " & My.Settings.DockingMonitor)
        My.Settings.Save()
    End Sub

End Class
