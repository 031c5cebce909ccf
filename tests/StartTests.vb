''' <summary>
''' Checks what a plain start sets up and what the secondary windows display. Starting with only tab
''' 1 filled must still create the data, logs and backups folders and the files for lists 2 and 3.
''' It must also fill the grid, headers, button captions and tab titles. The other tests open Help,
''' About, Changelog and DebugLog through their buttons and menu items and check the text each one
''' shows.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The button cells must display "Copy" and "X" as formatted values, while their headers read
    ''' Copy and Delete; a fresh start names the tabs Private, Work and Fun.
    ''' </summary>
    <Fact>
    Public Sub StartLoadsTheListsAndCreatesTheFolders()
        UI.Run(Sub()
                   Dim main = Program.Start(tab1:={"Mail####me@example.org", "Greeting####Hello there"})

                   For Each folder In {"data", "logs", "backups"}
                       Assert.True(Directory.Exists(Path.Combine(Application.StartupPath, folder)), folder)
                   Next
                   Assert.True(File.Exists(DataFile(2)))
                   Assert.True(File.Exists(DataFile(3)))
                   Dim grid = main.DataGridView1
                   Assert.Equal(2, grid.Rows.Count)
                   Assert.Equal("Greeting", grid.Rows(1).Cells(0).Value)
                   Assert.Equal("Hello there", grid.Rows(1).Cells(1).Value)
                   Assert.Equal({"Name", "Text", "Copy", "Delete"}, grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
                   Assert.Equal({"Copy", "X"}, {grid(2, 1).FormattedValue, grid(3, 1).FormattedValue})
                   Assert.Equal({"Private", "Work", "Fun"}, main.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpAboutAndChangelogShowTheirContent()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   main.Btn_help.PerformClick()
                   Assert.Contains("Alt+W", Forms.Help.TextBox_help.Text)
                   main.ToolStripMenuItem_about.PerformClick()
                   ' About must contain Main.webpage and the version line, and its logo must
                   ' exist, since it is built from the main window's icon.
                   Assert.Contains(Global.QuickClipBoard.Main.webpage, Forms.About.TextBox_about.Text)
                   Assert.Contains("Version 1.0.0.0", Forms.About.TextBox_about.Text)
                   Assert.NotNull(Forms.About.LogoPictureBox.Image)
                   main.ToolStripMenuItem_changelog.PerformClick()
                   ' The changelog text opens with the assembly version, here expected to be
                   ' 1.0.0.0.
                   Assert.StartsWith("Version 1.0.0.0", Forms.Changelog.TextBox_changelog.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Before the option is switched on, DebugLog must show its no-log hint.
    ''' </summary>
    <Fact>
    Public Sub DebugLogIsWrittenOnlyWhenSwitchedOnAndShown()
        UI.Run(Sub()
                   Program.Start()
                   Dim window = Forms.Settings
                   window.Show()
                   window.BtnDebugLog.PerformClick()
                   Assert.StartsWith("No debug log yet", Forms.DebugLog.TextBox_log.Text)
                   Forms.DebugLog.Close()

                   window.CheckBox_enabledebuglog.Checked = True
                   window.BtnDebugLog.PerformClick()
                   ' The log file is named by the current day, qcbs_log_ followed by yyyyMMdd, in
                   ' the logs folder; switching the option on must itself be logged, and the log
                   ' window must show that same line.
                   Dim logfile = Path.Combine(Application.StartupPath, "logs", "qcbs_log_" & Date.Now.ToString("yyyyMMdd") & ".txt")
                   Assert.Contains("set DebugLog : True", File.ReadAllText(logfile))
                   Assert.Contains("set DebugLog : True", Forms.DebugLog.TextBox_log.Text)
               End Sub)
    End Sub
End Class
