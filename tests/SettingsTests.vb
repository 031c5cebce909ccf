''' <summary>
''' Exercises the Settings and Restore windows, which act as soon as a control changes: a check box
''' or text is expected to save, rename or write straight away, not only on Close. Results are read
''' back through Settings after Reload, and from the main window's tabs and grids, the registry,
''' files in the program and user folders, and the archive an export writes. Backup, restore, export
''' and import are each checked for which of the three lists they replace, append to or leave alone.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Settings.Reload rereads the stored values, so the first assertions show that each change was
    ''' saved when its control changed, before any Close. DockingMonitor must hold "DISPLAY1
    ''' (Primary)" even though that control was never touched.
    ''' </summary>
    <Fact>
    Public Sub ChangedOptionsAreSavedAndAppliedOnClose()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim window = Forms.Settings
                   window.Show()
                   window.CheckBox_dark.Checked = True
                   window.CheckBox_QuickChange.Checked = False
                   window.CheckBox_EnableToast.Checked = False
                   window.ComboBox_AppPosition.Text = "TopLeft"
                   window.CheckBox_startminimized.Checked = True
                   window.CheckBox_enabledebuglog.Checked = True
                   window.ComboBox_starttab.Text = "Tab 3"
                   window.CheckBox_enablestartupdate.Checked = True
                   window.CheckBox_useurlshort.Checked = True
                   window.CheckBox_disabledocking.Checked = True
                   Settings.Reload()
                   Assert.Equal({True, False, False, True, True, True, True, True},
                                {Settings.DarkMode, Settings.EnableQuickChange, Settings.EnableToast, Settings.StartMinimized,
                                 Settings.DebugLog, Settings.CheckUpdatesOnStart, Settings.UseUrlShort, Settings.DisableDocking})
                   Assert.Equal({"TopLeft", "Tab 3", "DISPLAY1 (Primary)"}, {Settings.AppPosition, Settings.StartTab, Settings.DockingMonitor})

                   window.CheckBox_disabledocking.Checked = False
                   ' The test display has a second screen: docking to it shows no message box.
                   window.ComboBox_dockingmonitor.Text = Screen.AllScreens.Single(Function(s) Not s.Primary).DeviceName.Replace("\\.\", "")
                   ' told records whether any message box appeared during Close. Close must then
                   ' apply TopLeft as Point.Empty and dark mode as a black BackColor.
                   Dim told = False
                   UI.Answer(Sub(box)
                                 told = True
                                 UI.Press("OK")(box)
                             End Sub)
                   window.Close()
                   Assert.False(told)
                   Assert.Equal(Drawing.Point.Empty, main.Location)
                   Assert.Equal(Drawing.Color.Black, main.BackColor)
                   ' Drawing the grid after dark mode is applied must not throw; nothing about the
                   ' picture is asserted.
                   Using picture As New Drawing.Bitmap(main.Width, main.Height)
                       main.DataGridView1.DrawToBitmap(picture, main.DataGridView1.ClientRectangle)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' A non-empty title renames its tab as it is typed. Clearing it must bring up a message and
    ''' keep both the tab text and the stored Tab2title at "Jobs".
    ''' </summary>
    <Fact>
    Public Sub ATabTitleRenamesItsTabAndMayNotBeEmpty()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Forms.Settings.Show()
                   Forms.Settings.TextBox_tab2title.Text = "Jobs"
                   Assert.Equal("Jobs", main.TabControl1.TabPages(1).Text)

                   Dim told = False
                   UI.Answer(Sub(dialog)
                                 told = True
                                 UI.Press("OK")(dialog)
                             End Sub)
                   Forms.Settings.TextBox_tab2title.Text = ""
                   Assert.True(told)
                   Assert.Equal("Jobs", main.TabControl1.TabPages(1).Text)
                   Assert.Equal("Jobs", Settings.Tab2title)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartWithWindowsWritesAndDeletesTheRunValue()
        UI.Run(Sub()
                   Program.Start()
                   Dim runKey = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
                   ' The Run key is created first, so OpenSubKey returns a key and not Nothing
                   ' before the program has written to it.
                   Microsoft.Win32.Registry.CurrentUser.CreateSubKey(runKey).Close()
                   Dim runValue = Function() Microsoft.Win32.Registry.CurrentUser.OpenSubKey(runKey).GetValue("QuickClipBoard")
                   Forms.Settings.Show()
                   Forms.Settings.CheckBox_startonwindows.Checked = True
                   ' The value must be the executable path wrapped in double quotes; unchecking
                   ' must delete the value, not just empty it.
                   Assert.Equal("""" & Application.ExecutablePath & """", runValue())
                   Forms.Settings.CheckBox_startonwindows.Checked = False
                   Assert.Null(runValue())
               End Sub)
    End Sub

    <Fact>
    Public Sub ShortcutButtonWritesTheDesktopShortcut()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   Dim shortcut = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "QuickClipBoard.lnk")
                   ' Deleted first so the check reads only a file written by this click; its
                   ' TargetPath line must name QuickClipBoard.exe in the startup folder, and the
                   ' balloon title confirms it.
                   File.Delete(shortcut)
                   Forms.Settings.Show()
                   Forms.Settings.Btn_shortcut.PerformClick()
                   Assert.Contains("TargetPath=" & Application.StartupPath & "\QuickClipBoard.exe", File.ReadAllText(shortcut))
                   Assert.Equal("Shortcut created", main.NotifyIcon1.BalloonTipTitle)
               End Sub)
    End Sub

    <Fact>
    Public Sub BackupThenRestoreOneList()
        UI.Run(Sub()
                   ' The second tab is selected before the backup, and list 3 holds a text
                   ' containing "#" plus a clip with an empty text, for the checks at the end.
                   Program.Start(tab1:={"A####a"}, tab2:={"B####b"}, tab3:={"C####c#1", "D####"}).TabControl1.SelectedIndex = 1
                   Forms.Settings.Show()
                   Forms.Settings.Btn_Backup.PerformClick()
                   ' Read in name order, the backup files must together hold every line of the
                   ' three lists, in list order.
                   Dim backups = Directory.GetFiles(Path.Combine(Application.StartupPath, "backups")).OrderBy(Function(f) f).ToArray()
                   Assert.Equal({"A####a", "B####b", "C####c#1", "D####"}, backups.SelectMany(Function(f) File.ReadAllLines(f)).ToArray())

                   ' List 2 is overwritten after the backup so restores show up: without clearing,
                   ' the backup's line is appended after "New####new"; with clearing, only the
                   ' backup's line is left.
                   File.WriteAllLines(DataFile(2), {"New####new"})
                   Dim restore = Forms.Restore
                   restore.Show()
                   Assert.Equal(3, restore.ListBox1.Items.Count)
                   ' Clears the selection, then selects the first entry whose text begins with the
                   ' given list name, so each restore acts on exactly one list.
                   Dim selectOnly = Sub(list As String)
                                        restore.ListBox1.ClearSelected()
                                        restore.ListBox1.SetSelected(restore.ListBox1.Items.IndexOf(restore.ListBox1.Items.Cast(Of String)().First(Function(item) item.StartsWith(list))), True)
                                    End Sub
                   selectOnly("qcbs2")
                   ' ListBox2 shows each backed-up clip as its name, " - " and its text.
                   Assert.Contains("B - b", restore.ListBox2.Items.Cast(Of String)())

                   UI.Answer(UI.Press("Yes"))
                   restore.BtnRestore.PerformClick()
                   Assert.Equal({"New####new", "B####b"}, Lines(2))
                   restore.CheckBox_clearbeforerestore.Checked = True
                   UI.Answer(UI.Press("Yes"))
                   restore.BtnRestore.PerformClick()
                   Assert.Equal({"B####b"}, Lines(2))
                   Assert.Equal({"A####a"}, Lines(1))
                   ' The grid must be reloaded along with the file, showing one row after the
                   ' clearing restore.
                   Assert.Equal(1, Forms.Main.DataGridView2.Rows.Count)

                   ' Another list's grid with its cell edit open, as after a reload.
                   Dim otherGrid = Forms.Main.DataGridView1
                   otherGrid.CurrentCell = otherGrid(0, 0)
                   otherGrid.BeginEdit(False)
                   selectOnly("qcbs1")
                   UI.Answer(UI.Press("Yes"))
                   restore.BtnRestore.PerformClick()
                   ' Restoring list 1 while DataGridView1 has a cell edit open must leave list 1
                   ' as the backup has it and list 2 untouched.
                   Assert.Equal({"B####b"}, Lines(2))
                   Assert.Equal({"A####a"}, Lines(1))

                   ' Opened again, nothing is selected and nothing is restored.
                   restore.Close()
                   restore = Forms.Restore
                   restore.Show()
                   UI.Answer(UI.Press("Yes"))
                   restore.BtnRestore.PerformClick()
                   Assert.Equal({"A####a"}, Lines(1))

                   ' A text with "#" in it, and an empty text, are shown and restored whole.
                   selectOnly("qcbs3")
                   ' Skip(3) drops ListBox2's first three entries; the two that follow must be
                   ' list 3's clips, split only at "####" so "c#1" stays whole and the empty text
                   ' gives "D - ".
                   Assert.Equal({"C - c#1", "D - "}, restore.ListBox2.Items.Cast(Of String)().Skip(3).ToArray())
                   restore.CheckBox_clearbeforerestore.Checked = True
                   UI.Answer(UI.Press("Yes"))
                   restore.BtnRestore.PerformClick()
                   Assert.Equal({"C####c#1", "D####"}, Lines(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportThenImportReplacingAppendingOrCancelled()
        UI.Run(Sub()
                   Program.Start(tab1:={"A####a"}, tab2:={"B####b"}, tab3:={"C####c"})
                   ' A new GUID name in the temp folder keeps the archive from clashing with files
                   ' of other runs.
                   Dim zip = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".zip")
                   Forms.Settings.Show()
                   UI.Answer(UI.Choose(zip, "Save"))
                   Forms.Settings.Btn_Export.PerformClick()
                   ' Saved again over the same file, confirmed in the save dialog. Its question opens
                   ' inside the Save click, so that click is made after this answer returns.
                   UI.Answer(Sub(dialog) dialog.BeginInvoke(Sub() UI.Choose(zip, "Save")(dialog)), UI.Press("OK"))
                   Forms.Settings.Btn_Export.PerformClick()
                   ' The second export, confirmed over the existing file, must leave no temp
                   ' folder in the program folder; the archive must hold exactly the three list
                   ' files.
                   Assert.False(Directory.Exists(Path.Combine(Application.StartupPath, "temp")))
                   Using archive = IO.Compression.ZipFile.OpenRead(zip)
                       Assert.Equal({"qcbs1.txt", "qcbs2.txt", "qcbs3.txt"}, archive.Entries.Select(Function(entry) entry.FullName).OrderBy(Function(name) name).ToArray())
                   End Using

                   ' Cancel must change nothing, No must append the imported lines (list 3 becomes
                   ' two C lines), and Yes must replace, leaving each list with its one line.
                   UI.Answer(UI.Choose(zip, "Open"), UI.Press("Cancel"))
                   Forms.Settings.Btn_Import.PerformClick()
                   Assert.Equal({"A####a"}, Lines(1))
                   UI.Answer(UI.Choose(zip, "Open"), UI.Press("No"))
                   Forms.Settings.Btn_Import.PerformClick()
                   Assert.Equal({"C####c", "C####c"}, Lines(3))
                   ' DataGridView3 must follow the file and show both rows after the appending
                   ' import.
                   Assert.Equal(2, Forms.Main.DataGridView3.Rows.Count)
                   UI.Answer(UI.Choose(zip, "Open"), UI.Press("Yes"))
                   Forms.Settings.Btn_Import.PerformClick()
                   Assert.Equal({"C####c"}, Lines(3))
                   Assert.Equal({"A####a"}, Lines(1))
                   File.Delete(zip)
               End Sub)
    End Sub
End Class
