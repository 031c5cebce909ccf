' Shared helpers behind the main window and its companion forms: theme and dark-mode styling, a
' per-day debug log, tray balloons, window show/hide and docking, quick-change menu visibility,
' row deletion in the current tab's file, desktop shortcuts, zip import into a temp folder, URL
' checks and URL shortening. Nearly every member reads My.Settings and works on the default form
' instances (Main, Settings, About and the rest) rather than taking them as arguments. Log is the
' common sink: ShowToast, RefreshAppPosition, DeleteQCBRow, CreateShortCut and UrlShorten write
' through it, and it writes only while DebugLog is on. GetScreensList produces the monitor names
' that RefreshAppPosition later matches against DockingMonitor, so both must format device names
' the same way.
Imports System.IO.Compression
Imports System.Net

Public Class Tools
    ''' <summary>
    ''' Returns the registry DWORD as text. If the value is absent, GetValue hands back the -1
    ''' default, so the result is "-1". If reading or converting throws, the result is "1".
    ''' </summary>
    Public Shared Function CurrentTheme() As String
        Try
            CurrentTheme = CInt(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Themes\Personalize", "AppsUseLightTheme", -1))
        Catch
            '1 = Light Mode / 0 = Dark Mode
            CurrentTheme = 1
        End Try
    End Function

    ''' <summary>
    ''' Writes nothing unless DebugLog is on, so logging costs nothing when the setting is off.
    ''' </summary>
    Public Shared Sub Log(logtxt As String)
        If My.Settings.DebugLog = True Then
            ' AppendAllText creates today's file on first use. The timestamp uses the current
            ' culture's date format.
            System.IO.File.AppendAllText(LogFilePath(), DateTime.Now & " : " & logtxt & Environment.NewLine)
        End If
    End Sub

    ''' <summary>
    ''' One file per day, named qcbs_log_yyyyMMdd.txt. Log writes it and the DebugLog window
    ''' shows it.
    ''' </summary>
    Public Shared Function LogFilePath() As String
        Return System.IO.Path.Combine(Main.logPath, "qcbs_log_" & DateTime.Now.ToString("yyyyMMdd") & ".txt")
    End Function

    ''' <summary>
    ''' The message is always logged, even when toasts are off. Only the balloon depends on
    ''' EnableToast, and settime is passed to ShowBalloonTip as its timeout in milliseconds.
    ''' </summary>
    Public Shared Sub ShowToast(strTitle As String, str As String, settime As Integer)
        Log(str)
        If My.Settings.EnableToast = True Then
            Main.NotifyIcon1.BalloonTipTitle = strTitle
            Main.NotifyIcon1.BalloonTipText = str
            Main.NotifyIcon1.ShowBalloonTip(settime)
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once, so FormClosing handlers and Finally blocks elsewhere do not
    ''' run.
    ''' </summary>
    Public Shared Sub ExitApp()
        End
    End Sub

    ''' <summary>
    ''' Hides the window and removes its taskbar button. The form stays loaded, and ShowApp brings
    ''' it back.
    ''' </summary>
    Public Shared Sub CloseApp()
        Main.ShowInTaskbar = False
        Main.Hide()
    End Sub

    ''' <summary>
    ''' The window is restored to Normal before Show, so a window that was minimised when hidden
    ''' comes back at its normal size.
    ''' </summary>
    Public Shared Sub ShowApp()
        Main.WindowState = FormWindowState.Normal
        Main.Show()
        Main.ShowInTaskbar = True
    End Sub

    ''' <summary>
    ''' Returns a String array sorted with the default string comparer. Names sort as text, so
    ''' "DISPLAY10" comes before "DISPLAY2".
    ''' </summary>
    Public Shared Function GetScreensList()
        Dim screens As New List(Of String)
        Dim primaryScreen = Screen.PrimaryScreen
        For Each s In Screen.AllScreens
            Point.Add(s.Bounds.Location, New Size(100, 100))

            Dim dev = s.DeviceName
            If s Is primaryScreen Then
                dev += " (Primary)"
            Else
                dev += ""
            End If
            ' Strips the device prefix after the primary marker is added. For example,
            ' "\\.\DISPLAY1" on the primary screen becomes "DISPLAY1 (Primary)".
            dev = dev.Replace("\\.\", "")
            screens.Add(dev)
        Next
        screens.ToArray()

        screens.Sort()

        Return screens.ToArray()
    End Function

    ''' <summary>
    ''' Either centres a normal bordered window, or docks a borderless one to a corner of the chosen
    ''' monitor. An AppPosition value other than the four handled names leaves Location unchanged.
    ''' </summary>
    Public Shared Sub RefreshAppPosition()
        Log("******** RefreshAppPosition *******")
        Log("My.Settings.DisableDocking : " & My.Settings.DisableDocking)
        Log("My.Settings.DockingMonitor : " & My.Settings.DockingMonitor)
        Log("My.Settings.AppPosition : " & My.Settings.AppPosition)

        If My.Settings.DisableDocking = True Then
            Main.StartPosition = FormStartPosition.CenterScreen
            Main.FormBorderStyle = FormBorderStyle.FixedSingle
            Main.BtnClose.Hide()
            Main.TabControl1.Location = New Point(0, 0)
        Else
            ' Manual start position makes the first Show honour the Location set below instead of
            ' a system-chosen spot.
            Main.StartPosition = FormStartPosition.Manual
            Main.FormBorderStyle = FormBorderStyle.None
            Main.BtnClose.Show()
            ' The tabs move down 31 pixels while BtnClose is shown, and back to the top when it is
            ' hidden.
            Main.TabControl1.Location = New Point(0, 31)

            Dim dockscreen = Screen.PrimaryScreen
            ' The primary monitor, marked "(Primary)" by GetScreensList, takes the primary branch,
            ' which places the form by the primary WorkingArea from (0,0), so the taskbar is
            ' excluded. Other monitors use their full Bounds, taskbar included.
            If Not My.Settings.DockingMonitor.Contains("(Primary)") Then
                Dim screens As New List(Of String)
                For Each s In Screen.AllScreens
                    Point.Add(s.Bounds.Location, New Size(100, 100))

                    Dim dev = s.DeviceName
                    screens.Add(dev)
                    ' The device name is matched as GetScreensList shows it, so DISPLAY1 does not
                    ' match DISPLAY10. If none match, the primary screen is used.
                    If dev.Replace("\\.\", "") = My.Settings.DockingMonitor Then
                        Log(s.ToString)
                        dockscreen = s
                    End If
                Next

                Log("dockscreen.Bounds.Width : " & dockscreen.Bounds.Width)
                Log("dockscreen.Bounds.Height : " & dockscreen.Bounds.Height)

                If My.Settings.AppPosition = "TopLeft" Then
                    Main.Location = New Point(dockscreen.Bounds.Location.X, dockscreen.Bounds.Location.Y)
                ElseIf My.Settings.AppPosition = "TopRight" Then
                    ' Right corners subtract the form size from the far edge. For example, a
                    ' second monitor at X=1920 with Width 1920 and a 400-wide form gives X = 1920
                    ' + 1920 - 400 = 3440.
                    Main.Location = New Point(dockscreen.Bounds.Location.X + dockscreen.Bounds.Width - Main.Width, dockscreen.Bounds.Location.Y)
                ElseIf My.Settings.AppPosition = "RightBottom" Then
                    Main.Location = New Point(dockscreen.Bounds.Location.X + dockscreen.Bounds.Width - Main.Width, dockscreen.Bounds.Location.Y + dockscreen.Bounds.Height - Main.Height)
                ElseIf My.Settings.AppPosition = "LeftBottom" Then
                    Main.Location = New Point(dockscreen.Bounds.Location.X, dockscreen.Bounds.Location.Y + dockscreen.Bounds.Height - Main.Height)
                End If
            Else
                If My.Settings.AppPosition = "TopLeft" Then
                    Main.Location = New Point(0, 0)
                ElseIf My.Settings.AppPosition = "TopRight" Then
                    ' Only the WorkingArea size is used, measured from (0,0). For example, with a
                    ' 1920x1080 primary screen and a 40-pixel bottom taskbar, RightBottom puts the
                    ' form's bottom edge at y = 1040.
                    Main.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Main.Width, 0)
                ElseIf My.Settings.AppPosition = "RightBottom" Then
                    Main.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Main.Width, Screen.PrimaryScreen.WorkingArea.Height - Main.Height)
                ElseIf My.Settings.AppPosition = "LeftBottom" Then
                    Main.Location = New Point(0, Screen.PrimaryScreen.WorkingArea.Height - Main.Height)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only ever applies dark colours. With DarkMode off nothing is reset, so the light look
    ''' depends on the colours the forms already have.
    ''' </summary>
    Public Shared Sub SetDarkMode()
        If My.Settings.DarkMode = True Then
            'Form
            Main.BackColor = Color.Black
            Main.ForeColor = Color.White
            Settings.BackColor = Color.Black
            Settings.ForeColor = Color.White
            About.BackColor = Color.Black
            About.ForeColor = Color.White
            Help.BackColor = Color.Black
            Help.ForeColor = Color.White
            Changelog.BackColor = Color.Black
            Changelog.ForeColor = Color.White
            Restore.BackColor = Color.Black
            Restore.ForeColor = Color.White
            DebugLog.BackColor = Color.Black
            DebugLog.ForeColor = Color.White

            'Control
            'Button
            'Main
            For Each mainbutton As Button In Main.Controls.OfType(Of Button)()
                mainbutton.BackColor = Color.Black
                mainbutton.ForeColor = Color.White
            Next
            'Settings
            For Each settbutton As Button In Settings.Controls.OfType(Of Button)()
                settbutton.BackColor = Color.Black
                settbutton.ForeColor = Color.White
            Next

            'DataGridView
            Main.DataGridView1.BackgroundColor = Color.Black
            Main.DataGridView1.GridColor = Color.Black
            Main.DataGridView2.BackgroundColor = Color.Black
            Main.DataGridView2.GridColor = Color.Black
            Main.DataGridView3.BackgroundColor = Color.Black
            Main.DataGridView3.GridColor = Color.Black

            Dim dataGridViewCellStyle1 As New DataGridViewCellStyle()
            dataGridViewCellStyle1.BackColor = Color.Black
            dataGridViewCellStyle1.ForeColor = Color.White
            ' Set the selection background color to All the Rows
            dataGridViewCellStyle1.SelectionBackColor = Color.FromArgb(50, 50, 50)
            ' Mono takes no font from the grid for a style that has none, and painted nothing.
            dataGridViewCellStyle1.Font = Main.DataGridView1.Font
            ' The three grids share one style object, so a later change to it affects all three.
            Main.DataGridView1.DefaultCellStyle = dataGridViewCellStyle1
            Main.DataGridView2.DefaultCellStyle = dataGridViewCellStyle1
            Main.DataGridView3.DefaultCellStyle = dataGridViewCellStyle1

            'Heading Dark Color
            Dim dataGridViewCellStyle2 As New DataGridViewCellStyle()
            dataGridViewCellStyle2.BackColor = Color.FromArgb(30, 30, 30)
            dataGridViewCellStyle2.ForeColor = Color.White
            dataGridViewCellStyle2.Padding = New Padding(0, 5, 0, 5)
            dataGridViewCellStyle2.Font = Main.DataGridView1.Font
            Main.DataGridView1.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2
            Main.DataGridView2.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2
            Main.DataGridView3.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2

            For Each btncol1 As DataGridViewButtonColumn In Main.DataGridView1.Columns.OfType(Of DataGridViewButtonColumn)()
                ' Button columns keep their own DefaultCellStyle, which takes precedence over the
                ' grid default. Flat style lets the cell colours show in place of the system
                ' button look.
                btncol1.FlatStyle = FlatStyle.Flat
                btncol1.DefaultCellStyle.BackColor = Color.FromArgb(30, 30, 30)
                btncol1.DefaultCellStyle.ForeColor = Color.White
            Next
            For Each btncol2 As DataGridViewButtonColumn In Main.DataGridView2.Columns.OfType(Of DataGridViewButtonColumn)()
                btncol2.FlatStyle = FlatStyle.Flat
                btncol2.DefaultCellStyle.BackColor = Color.FromArgb(30, 30, 30)
                btncol2.DefaultCellStyle.ForeColor = Color.White
            Next
            For Each btncol3 As DataGridViewButtonColumn In Main.DataGridView3.Columns.OfType(Of DataGridViewButtonColumn)()
                btncol3.FlatStyle = FlatStyle.Flat
                btncol3.DefaultCellStyle.BackColor = Color.FromArgb(30, 30, 30)
                btncol3.DefaultCellStyle.ForeColor = Color.White
            Next

            Settings.GroupBox1.BackColor = Color.Black
            Settings.GroupBox1.ForeColor = Color.White
            Settings.TxtBox_Note.BackColor = Color.Black
            Settings.TxtBox_Note.ForeColor = Color.White

            'Picturebox
            'About
            About.LogoPictureBox.BackColor = Color.White

            'Tabs
            'Main
            Main.TabControl1.TabPages(0).BackColor = Color.Black
            Main.TabControl1.TabPages(0).ForeColor = Color.White
            Main.TabControl1.TabPages(1).BackColor = Color.Black
            Main.TabControl1.TabPages(1).ForeColor = Color.White
            Main.TabControl1.TabPages(2).BackColor = Color.Black
            Main.TabControl1.TabPages(2).ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Loads the icon file once and shares that single Icon instance across every form and the
    ''' tray. A missing file throws before any icon is assigned.
    ''' </summary>
    Public Shared Sub setIcons()
        Dim tempicon As System.Drawing.Icon
        tempicon = New Icon(Main.assetsPath & "\AppIconW.ico")
        Main.Icon = tempicon
        Main.NotifyIcon1.Icon = tempicon

        Settings.Icon = tempicon
        About.Icon = tempicon
        Help.Icon = tempicon
        Changelog.Icon = tempicon
        DebugLog.Icon = tempicon
        Restore.Icon = tempicon
    End Sub


    ''' <summary>
    ''' Only ever makes the tray menu items visible. With the setting off, the items keep whatever
    ''' visibility they already have.
    ''' </summary>
    Public Shared Sub SetQuickChange()
        If My.Settings.EnableQuickChange = True Then
            For Each item As ToolStripItem In Main.ContextMenuStripSystray.Items
                item.Visible = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' delLine is a zero-based index into the lines of the current tab's file. For example, 2
    ''' removes the third line. An index past the end throws before the file is rewritten.
    ''' </summary>
    Public Shared Sub DeleteQCBRow(delLine As Integer)
        Dim result = MsgBox("You sure you want to delete?", MsgBoxStyle.YesNo, "Delete")

        Select Case result
            Case MsgBoxResult.Yes

                Dim line As List(Of String)
                line = System.IO.File.ReadAllLines(Main.GetCurTabPath()).ToList

                Log("delLine : " & delLine)
                line.RemoveAt(delLine)
                ' The whole file is rewritten and the grid is then reloaded from disk, so the grid
                ' shows the file's new state.
                System.IO.File.WriteAllLines(Main.GetCurTabPath(), line)

                'Refresh Data
                Main.LoadQCBS(Main.GetCurTabPath(), Main.GetCurTabGrid())
            Case MsgBoxResult.No
                Log("Delete cancled")
        End Select
    End Sub

    Public Shared Sub FeatureNotDoneYet()
        MsgBox("Feature is not done yet... Coming soon")
    End Sub

    ''' <summary>
    ''' Uses late-bound WScript.Shell COM calls, so member names on these objects are checked only
    ''' at run time. Any failure, including COM being unavailable, returns False and the exception
    ''' is dropped.
    ''' </summary>
    Public Shared Function CreateShortCut(ByVal TargetName As String, ByVal ShortCutName As String) As Boolean
        'Function adds a shortcut to specified target
        'On the desktop of the user's computer.
        Dim blnResult As Boolean
        Dim objShortCutTarget As Object
        Try
            Dim objShell As Object = CreateObject("WScript.Shell")

            ' SpecialFolder.Desktop is the current user's desktop.
            Dim commondesktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Log("desktoppath : " & commondesktop)

            'Create a shortcut object on the desktop
            objShortCutTarget = objShell.CreateShortcut(commondesktop & "\" & ShortCutName & ".lnk")

            'Set the path and filename on the commandline
            objShortCutTarget.TargetPath = TargetName

            'Show window in normal mode "1"
            objShortCutTarget.WindowStyle = vbNormalFocus

            'Save the shortcut. This actually writes
            '   the file to the desktop of the user's
            '   local profile folder
            objShortCutTarget.Save()
            blnResult = True
        Catch ex As Exception
            blnResult = False
        End Try
        'Function returns a boolean success flag
        Return blnResult
    End Function

    ''' <summary>
    ''' Same steps as CreateShortCut, with the link named after the assembly and pointing at that
    ''' assembly's .exe under Main.rootPath.
    ''' </summary>
    Public Shared Function CreateAppShortCut() As Boolean
        'Function adds a shortcut to this application
        'On the desktop of the user's computer.
        Dim blnResult As Boolean
        Dim objShortCutTarget As Object
        Try
            Dim objShell As Object = CreateObject("WScript.Shell")

            Dim commondesktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

            'Create a shortcut object on the desktop
            objShortCutTarget = objShell.CreateShortcut(commondesktop & "\" & My.Application.Info.AssemblyName & ".lnk")

            'Set the path and filename on the commandline
            objShortCutTarget.TargetPath = Main.rootPath & "\" & My.Application.Info.AssemblyName & ".exe"

            'Show window in normal mode "1"
            objShortCutTarget.WindowStyle = vbNormalFocus

            'Save the shortcut. This actually writes
            '   the file to the desktop of the user's
            '   local profile folder
            objShortCutTarget.Save()
            blnResult = True
        Catch ex As Exception
            blnResult = False
        End Try
        'Function returns a boolean success flag
        Return blnResult
    End Function

    ''' <summary>
    ''' Removes tempPath with everything under it. Doing nothing when it is absent lets callers run
    ''' this at any time.
    ''' </summary>
    Public Shared Sub deleteTempDir()
        If My.Computer.FileSystem.DirectoryExists(Main.tempPath) Then
            My.Computer.FileSystem.DeleteDirectory(Main.tempPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If
    End Sub

    Public Shared Sub UnzipImport(fName As String)
        ' The folder is emptied first because ExtractToDirectory throws when a file it would write
        ' already exists, which happens on a second import.
        deleteTempDir()

        My.Computer.FileSystem.CreateDirectory(Main.tempPath)

        Using archive = ZipFile.Open(fName, ZipArchiveMode.Read)
            archive.ExtractToDirectory(Main.tempPath)
        End Using
    End Sub

    Public Shared Function IsValidURL(ByVal url As String) As Boolean
        Dim index As Integer = url.IndexOf(".")
        If index > -1 AndAlso Not url.Contains("@") Then
            Dim colon As Integer = url.IndexOf(":")
            Dim slash As Integer = url.IndexOf("/")
            If colon = -1 OrElse colon > index Then
                If slash = -1 OrElse slash > index Then
                    url = String.Format("http://{0}", url)
                End If
            End If
        End If

        Dim uriResult As Uri = Nothing
        ' Text without a scheme that did not get the prefix is not an absolute URI, so TryCreate
        ' fails and the result is False.
        Return Uri.TryCreate(url, UriKind.Absolute, uriResult) AndAlso (uriResult.Scheme = Uri.UriSchemeHttp OrElse uriResult.Scheme = Uri.UriSchemeHttps)
    End Function

    '############ URL Shorten ##############
    Public Shared Function UrlShorten(urlin As String)
        Log("urlin : " & urlin)
        Dim urlfin As String
        ' The target is escaped as a query value, and Nothing becomes an empty string. With
        ' format=simple the service answers with the short link as plain text.
        urlfin = My.Settings.UrlShortenerUrl & "/yourls-api.php?signature=YOUR_SIGNATURE&action=shorturl&format=simple&url=" & Uri.EscapeDataString(If(urlin, ""))
        Dim myClient As New WebClient
        ' Network or HTTP errors throw out of this function, since nothing here catches them. The
        ' response body is returned unchanged, with no trimming or validation.
        Dim content As String = myClient.DownloadString(urlfin)
        Log("result : " & content)

        Return content
    End Function
End Class
