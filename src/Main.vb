' Runs the main window of a clipboard-snippet tool that has three tabs, each a grid backed by one
' text file in the data folder; each line of a file holds a name and a text joined by ####.
' LoadQCBS rebuilds a grid from its file and refills the tray Quick Select list. Edits, adds and
' reorders read or rewrite the current tab's file, and most of them then reload that grid. The
' shared curTab is set by the tab control and picks both the file, through GetCurTabPath, and the
' grid, through GetCurTabGrid, so those handlers act on whichever tab is selected. Load creates
' the folders and files before reading them and registers global Alt hotkeys; WndProc routes those
' hotkeys, and they are released when the form closes.
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports QuickClipBoard.Tools

Public Class Main

    ''' <summary>
    ''' Win32 import used by Load to claim system-wide Alt hotkeys for this window; ids 1 to 10
    ''' later come back to WndProc as WM_HOTKEY messages.
    ''' </summary>
    <DllImport("User32.dll")>
    Public Shared Function RegisterHotKey(ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    End Function

    ''' <summary>
    ''' Releases a hotkey by the same window handle and id that registered it; FormClosing calls it
    ''' once for each id.
    ''' </summary>
    <DllImport("User32.dll")>
    Public Shared Function UnregisterHotKey(ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    End Function

    ''' <summary>
    ''' GDI imports used by GetScaleFactor: a device context is created for one screen, queried
    ''' twice and then deleted.
    ''' </summary>
    <DllImport("gdi32.dll")>
    Public Shared Function GetDeviceCaps(ByVal hDC As IntPtr, ByVal nIndex As Integer) As Integer
    End Function

    <DllImport("gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function CreateDC(<MarshalAs(UnmanagedType.LPStr)> lpszDriver As String, <MarshalAs(UnmanagedType.LPStr)> lpszDevice As String, <MarshalAs(UnmanagedType.LPStr)> lpszOutput As String, lpInitData As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32.dll")>
    Public Shared Function DeleteDC(ByVal hDC As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Returns the ratio of the two device capabilities named in the comments below, read from the
    ''' screen at the given index in Screen.AllScreens. An index outside that array throws before
    ''' any device context is created.
    ''' </summary>
    Public Shared Function GetScaleFactor(index As Integer) As Double
        Dim hdc As IntPtr = CreateDC(Screen.AllScreens(index).DeviceName, Nothing, Nothing, IntPtr.Zero)
        ' DeviceCap.HORZRES - 8
        ' DeviceCap.DESKTOPVERTRES - 118
        Dim factor As Double = GetDeviceCaps(hdc, 118) / GetDeviceCaps(hdc, 8)
        ' The device context is released before returning, so each call frees the GDI handle it
        ' made.
        DeleteDC(hdc)
        Return factor
    End Function

    ''' <summary>
    ''' Win32 virtual-key codes for Shift and Control, and the Alt modifier flag that RegisterHotKey
    ''' takes as fsModifiers.
    ''' </summary>
    Public Const KEY_SHIFT As Integer = &H10
    Public Const KEY_CONTROL As Integer = &H11
    Public Const MOD_ALT As Integer = &H1
    ''' <summary>
    ''' WndProc matches only this message and reads the hotkey id from WParam.
    ''' </summary>
    Public Const WM_HOTKEY As Integer = &H312

    Public Const webpage As String = "http://homepage.example"
    Public Const urlwebpage As String = "https://shortener.example/yourls-api.php?signature=YOUR_SIGNATURE&action=shorturl"

    Public Shared desktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
    Public Shared newfile1 As String = "qcbs1.txt"
    Public Shared newfile2 As String = "qcbs2.txt"
    Public Shared newfile3 As String = "qcbs3.txt"
    ''' <summary>
    ''' All working folders are built under the executable's folder, so the data files sit beside
    ''' the program.
    ''' </summary>
    Public Shared rootPath As String = Application.StartupPath
    Public Shared dataPath As String = rootPath + "\data"
    Public Shared logPath As String = rootPath + "\logs"
    Public Shared backupPath As String = rootPath + "\backups"
    Public Shared assetsPath As String = rootPath + "\assets"
    Public Shared tempPath As String = rootPath + "\temp"
    ''' <summary>
    ''' The three per-tab data files; tab indexes 0, 1 and 2 map to them through GetCurTabPath, and
    ''' Load creates each one if it is absent.
    ''' </summary>
    Public Shared newPath1 As String = Path.Combine(dataPath, newfile1)
    Public Shared newPath2 As String = Path.Combine(dataPath, newfile2)
    Public Shared newPath3 As String = Path.Combine(dataPath, newfile3)
    Public Shared isDark As Boolean = True
    Public Shared mainhasfocus As Boolean = False
    Public Shared debugapp As Boolean = True
    ''' <summary>
    ''' Index of the selected tab, written here by TabControl1_SelectedIndexChanged and read by
    ''' GetCurTabPath and GetCurTabGrid; being Shared, it is one value for the whole program.
    ''' </summary>
    Public Shared curTab As Integer = 0
    ''' <summary>
    ''' When true, the two button columns become Up and Down and reorder lines in the file instead
    ''' of copying and deleting; Btn_Order toggles it.
    ''' </summary>
    Private isOrderMode As Boolean = False


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time the window handle is re-created, as changing
        ' ShowInTaskbar on hide and show does; Windows raises it once. The work runs once.
        Static loaded As Boolean
        If loaded Then Return
        loaded = True
        Log("************* APP START ***************")
        '# Set gridview settings
        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView1.RowHeadersVisible = False
        DataGridView1.EditMode = DataGridViewEditMode.EditOnEnter
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.GridColor = Color.White
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.Sunken
        DataGridView1.ColumnHeadersHeight = 30
        '# Set gridview settings
        DataGridView2.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView2.RowHeadersVisible = False
        DataGridView2.EditMode = DataGridViewEditMode.EditOnEnter
        DataGridView2.AllowUserToAddRows = False
        DataGridView2.GridColor = Color.White
        DataGridView2.CellBorderStyle = DataGridViewCellBorderStyle.Sunken
        DataGridView2.ColumnHeadersHeight = 30
        '# Set gridview settings
        DataGridView3.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridView3.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView3.RowHeadersVisible = False
        DataGridView3.EditMode = DataGridViewEditMode.EditOnEnter
        DataGridView3.AllowUserToAddRows = False
        DataGridView3.GridColor = Color.White
        DataGridView3.CellBorderStyle = DataGridViewCellBorderStyle.Sunken
        DataGridView3.ColumnHeadersHeight = 30

        ' The settings are logged at start so the log shows the configuration this run began with.
        Log("My.Settings.DarkMode : " & My.Settings.DarkMode)
        Log("My.Settings.EnableQuickChange : " & My.Settings.EnableQuickChange)
        Log("My.Settings.EnableToast : " & My.Settings.EnableToast)
        Log("My.Settings.AppPosition : " & My.Settings.AppPosition)
        Log("My.Settings.StartWithWindows : " & My.Settings.StartWithWindows)
        Log("My.Settings.StartMinimized : " & My.Settings.StartMinimized)
        Log("My.Settings.Tab1title : " & My.Settings.Tab1title)
        Log("My.Settings.Tab2title : " & My.Settings.Tab2title)
        Log("My.Settings.Tab3title : " & My.Settings.Tab3title)
        Log("My.Settings.DebugLog : " & My.Settings.DebugLog)

        ' Tab captions come from settings and must be set on all three pages, which are indexed 0
        ' to 2.
        TabControl1.TabPages(0).Text = My.Settings.Tab1title
        TabControl1.TabPages(1).Text = My.Settings.Tab2title
        TabControl1.TabPages(2).Text = My.Settings.Tab3title

        ' Any StartTab value other than the three listed leaves the designer's selected tab.
        ' Changing SelectedIndex raises SelectedIndexChanged, which sets curTab, so later handlers
        ' use the tab chosen here.
        If My.Settings.StartTab = "Tab 1" Then
            TabControl1.SelectedIndex = 0
        ElseIf My.Settings.StartTab = "Tab 2" Then
            TabControl1.SelectedIndex = 1
        ElseIf My.Settings.StartTab = "Tab 3" Then
            TabControl1.SelectedIndex = 2
        End If

        ' Each file must exist before LoadQCBS reads it with ReadAllLines, which throws on a
        ' missing file.
        checkFileAndCreate(newPath1)
        checkFileAndCreate(newPath2)
        checkFileAndCreate(newPath3)

        If My.Settings.DarkMode Then
            SetDarkMode()
        End If

        '# refresh position
        RefreshAppPosition()

        ' invert and set icons
        If CurrentTheme() = 0 Then
            setIcons()
        End If

        ' Load UI
        Call LoadQCBS(newPath1, DataGridView1)
        Call LoadQCBS(newPath2, DataGridView2)
        Call LoadQCBS(newPath3, DataGridView3)

        '# Check for update
        ' Asked before the timer below starts: a tick while the question is open would hide the
        ' form inside Load, which the show after Load undoes.
        If My.Settings.CheckUpdatesOnStart Then
            Settings.doCheckForUpdates()
        End If

        ' The balloon tells the user how to restore the window, and the 100 ms timer hides the
        ' form only after Load has returned.
        If My.Settings.StartMinimized Then
            NotifyIcon1.ShowBalloonTip(5, My.Application.Info.ProductName, "DoubleClick on the Icon to restore the application.", ToolTipIcon.Info)
            Timer1.Interval = 100
            Timer1.Enabled = True

        End If

        '# Register hotkeys (Alt + key)
        RegisterHotKey(Me.Handle, 1, MOD_ALT, Keys.D1)
        RegisterHotKey(Me.Handle, 2, MOD_ALT, Keys.D2)
        RegisterHotKey(Me.Handle, 3, MOD_ALT, Keys.D3)
        RegisterHotKey(Me.Handle, 4, MOD_ALT, Keys.O)
        RegisterHotKey(Me.Handle, 5, MOD_ALT, Keys.N)
        RegisterHotKey(Me.Handle, 6, MOD_ALT, Keys.A)
        RegisterHotKey(Me.Handle, 7, MOD_ALT, Keys.H)
        RegisterHotKey(Me.Handle, 8, MOD_ALT, Keys.E)
        RegisterHotKey(Me.Handle, 9, MOD_ALT, Keys.S)
        RegisterHotKey(Me.Handle, 10, MOD_ALT, Keys.W)

        Log("************* APP START DONE ***************")
    End Sub

    ''' <summary>
    ''' Dispatches the global hotkeys by id. Alt+1 to Alt+3 select a tab, and Alt+O and Alt+N both
    ''' toggle order mode by clicking Btn_Order. Alt+A adds an entry, Alt+H calls CloseApp, Alt+E
    ''' calls ExitApp, Alt+S calls ShowApp and Alt+W calls closeOpenForms.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        If m.Msg = WM_HOTKEY Then

            Dim idHotkey As IntPtr = m.WParam

            ' WParam carries the id that was passed to RegisterHotKey, compared here as its
            ' decimal text; an id not listed falls through with no action.
            Select Case idHotkey.ToString()

                Case "1"
                    TabControl1.SelectTab(0)
                Case "2"
                    TabControl1.SelectTab(1)
                Case "3"
                    TabControl1.SelectTab(2)
                Case "4"
                    Btn_Order.PerformClick()
                Case "5"
                    Btn_Order.PerformClick()
                Case "6"
                    BtnAdd.PerformClick()
                Case "7"
                    CloseApp()
                Case "8"
                    ExitApp()
                Case "9"
                    ShowApp()
                Case "10"
                    closeOpenForms()
            End Select

        End If
        ' Every message, hotkeys included, still goes to the base handler so normal window
        ' behaviour is kept.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Releases the ten ids registered in Load while the window handle is still valid, so the key
    ''' combinations become free for other programs.
    ''' </summary>
    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        UnregisterHotKey(Me.Handle, 1)
        UnregisterHotKey(Me.Handle, 2)
        UnregisterHotKey(Me.Handle, 3)
        UnregisterHotKey(Me.Handle, 4)
        UnregisterHotKey(Me.Handle, 5)
        UnregisterHotKey(Me.Handle, 6)
        UnregisterHotKey(Me.Handle, 7)
        UnregisterHotKey(Me.Handle, 8)
        UnregisterHotKey(Me.Handle, 9)
        UnregisterHotKey(Me.Handle, 10)

    End Sub

    ''' <summary>
    ''' Closes one window per call, checked in this order: Help, About, Changelog, Settings, and,
    ''' when none of those is open, CloseApp for the main form. formcheck stops the later checks
    ''' once one has matched, so repeated Alt+W presses close windows one at a time. For example,
    ''' with About and Settings open, the first press closes About and the second closes Settings.
    ''' </summary>
    Sub closeOpenForms()
        Dim formcheck As Integer = 0
        If Application.OpenForms.OfType(Of Help).Any And formcheck = 0 Then
            formcheck = 1
            ' Help, About, Changelog and Settings are used through their default form instances,
            ' the same objects that the Show calls in this class open.
            Help.Close()
        End If
        If Application.OpenForms.OfType(Of About).Any And formcheck = 0 Then
            formcheck = 1
            About.Close()
        End If
        If Application.OpenForms.OfType(Of Changelog).Any And formcheck = 0 Then
            formcheck = 1
            Changelog.Close()
        End If
        If Application.OpenForms.OfType(Of Settings).Any And formcheck = 0 Then
            formcheck = 1
            Settings.Close()
        End If
        If Application.OpenForms.OfType(Of Main).Any And formcheck = 0 Then
            formcheck = 1
            CloseApp()
        End If
        formcheck = 0
    End Sub

    ''' <summary>
    ''' Creates the data, logs and backups folders on every call, which CreateDirectory allows when
    ''' they already exist. It then creates an empty file at newPath only if none is there, so an
    ''' existing file is left untouched.
    ''' </summary>
    Public Sub checkFileAndCreate(newPath As String)

        '# create folders
        My.Computer.FileSystem.CreateDirectory(dataPath)
        My.Computer.FileSystem.CreateDirectory(logPath)
        My.Computer.FileSystem.CreateDirectory(backupPath)

        '# create files
        If Not My.Computer.FileSystem.FileExists(newPath) Then
            ' File.Create returns an open stream, so it is closed at once to free the file for the
            ' ReadAllLines in LoadQCBS.
            Dim fs As FileStream = File.Create(newPath)
            fs.Close()
            fs.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds dgv from the file at newPath. It clears the rows and trims the columns back to Name
    ''' and Text, adds one row per nonblank line, appends the two button columns for the current
    ''' mode, and rebuilds the tray Quick Select list from all three grids. Callers run it after
    ''' changing a file so the grid shows what the file holds.
    ''' </summary>
    Public Sub LoadQCBS(newPath As String, dgv As DataGridView)

        '# Open File
        Dim allData As String() = System.IO.File.ReadAllLines(newPath)
        '------------------- loop through lines in file -----------------
        '# reset counter
        Dim counter As Integer = 0
        ' Leaves the cell that EditOnEnter opened without committing it. Mono commits it on
        ' Rows.Clear even unchanged, and the CellValueChanged handler then wrote this grid's row
        ' into the current tab's file.
        dgv.CancelEdit()
        dgv.Rows.Clear()
        ' Setting ColumnCount to 2 drops the button columns added by the previous load, so each
        ' reload ends with exactly four columns.
        dgv.ColumnCount = 2
        dgv.Columns(0).Name = "Name"
        ' Sorting is off on every column because CellValueChanged and the Up and Down buttons use
        ' a row index as a file line index, which depends on rows keeping their file order.
        dgv.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        dgv.Columns(0).Width = 200
        dgv.Columns(1).Name = "Text"
        dgv.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        ' The tray Quick Select list holds the texts of all three grids: it is filled again with
        ' the other two grids' texts, and the loop below adds this grid's.
        ToolStripComboBox1.ComboBox.Items.Clear()
        For Each otherGrid As DataGridView In {DataGridView1, DataGridView2, DataGridView3}
            If otherGrid IsNot dgv Then
                For Each otherRow As DataGridViewRow In otherGrid.Rows
                    If Not otherRow.IsNewRow Then ToolStripComboBox1.ComboBox.Items.Add(otherRow.Cells(1).Value)
                Next
            End If
        Next
        For Each line As String In allData
            If line <> "" Then
                ' Split on the first #### separator. Empty parts are kept, so a cleared Name or
                ' Text cell loads as an empty cell.
                Dim parts As String() =
                    line.Split(New String() {"####"}, 2, StringSplitOptions.None)
                Dim row As String() = New String() {parts(0), parts(1)}
                ' The cells get their values before the row joins the grid, so loading raises no
                ' CellValueChanged. Mono raises it for Rows.Add(values), which rewrote the file.
                Dim newRow As New DataGridViewRow
                newRow.CreateCells(dgv, row)
                dgv.Rows.Add(newRow)
                ' Only the Text part goes into the Quick Select list, so choosing an entry there
                ' copies the text, not the name.
                ToolStripComboBox1.ComboBox.Items.Add(parts(1))
            End If
            counter += 1
        Next


        Dim copy = "Copy"
        Dim delete = "Delete"

        Dim copytxt = "Copy"
        Dim deletetxt = "X"
        ' In order mode the same two columns are labelled Up and Down; CellContentClick tells them
        ' apart by their column indexes 2 and 3, not by their names.
        If isOrderMode Then
            copytxt = "Up"
            deletetxt = "Down"
            copy = "Up"
            delete = "Down"
        End If

        Dim copyButton As New DataGridViewButtonColumn
        copyButton.HeaderText = copy
        copyButton.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        copyButton.Text = copytxt
        copyButton.FlatStyle = FlatStyle.Flat
        copyButton.Name = "btnCopy"
        ' With UseColumnTextForButtonValue, every button in the column shows the column's Text
        ' instead of a cell value.
        copyButton.UseColumnTextForButtonValue = True
        copyButton.Width = 60
        copyButton.MinimumWidth = 60
        ' Added once set up: Mono gives the cells of the loaded rows only the settings that a
        ' column has when it joins the grid, so the buttons showed no text.
        dgv.Columns.Add(copyButton)

        Dim deleteButton As New DataGridViewButtonColumn
        deleteButton.HeaderText = delete
        deleteButton.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        deleteButton.Text = deletetxt
        deleteButton.FlatStyle = FlatStyle.Flat
        deleteButton.Name = "btnDel"
        deleteButton.UseColumnTextForButtonValue = True
        deleteButton.Width = 60
        deleteButton.MinimumWidth = 60
        dgv.Columns.Add(deleteButton)

        dgv.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        dgv.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        dgv.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        dgv.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable


        ' counter is reused as the row index here; each row gets a height of 26, and the Name and
        ' Text cells get a left padding of 5.
        For counter = 0 To dgv.Rows.Count - 1
            dgv.Rows(counter).Height = 26
            dgv.Rows(counter).Cells(0).Style.Padding = New Padding(5, 2, 0, 2)
            dgv.Rows(counter).Cells(1).Style.Padding = New Padding(5, 2, 0, 2)
        Next

    End Sub

    ''' <summary>
    ''' Maps curTab to that tab's data file; any index other than 0, 1 or 2 falls back to the first
    ''' file. Being Shared, it lets other forms reach the current file without an instance.
    ''' </summary>
    Public Shared Function GetCurTabPath() As String

        If curTab = 0 Then
            Return newPath1
        ElseIf curTab = 1 Then
            Return newPath2
        ElseIf curTab = 2 Then
            Return newPath3
        Else
            Return newPath1
        End If

    End Function

    ''' <summary>
    ''' Returns the grid that pairs with GetCurTabPath for the same curTab, with the same fallback
    ''' to the first grid.
    ''' </summary>
    Public Function GetCurTabGrid() As DataGridView

        If curTab = 0 Then
            Return DataGridView1
        ElseIf curTab = 1 Then
            Return DataGridView2
        ElseIf curTab = 2 Then
            Return DataGridView3
        Else
            Return DataGridView1
        End If

    End Function
    ''' <summary>
    ''' When the grid has no rows, a centred hint is drawn over its client area in the grid's own
    ''' font and colours; the handlers for the other two grids do the same.
    ''' </summary>
    Private Sub DataGridView1_Paint(sender As Object, e As PaintEventArgs) Handles DataGridView1.Paint

        If DataGridView1.Rows.Count = 0 Then
            TextRenderer.DrawText(e.Graphics, "No records found." + vbNewLine + "Please click Add to add a new quick clip", DataGridView1.Font,
                                  DataGridView1.ClientRectangle, DataGridView1.ForeColor, DataGridView1.BackgroundColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End If

    End Sub

    Private Sub DataGridView2_Paint(sender As Object, e As PaintEventArgs) Handles DataGridView2.Paint

        If DataGridView2.Rows.Count = 0 Then
            TextRenderer.DrawText(e.Graphics, "No records found." + vbNewLine + "Please click Add to add a new quick clip", DataGridView2.Font,
                                  DataGridView2.ClientRectangle, DataGridView2.ForeColor, DataGridView2.BackgroundColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End If

    End Sub

    Private Sub DataGridView3_Paint(sender As Object, e As PaintEventArgs) Handles DataGridView3.Paint

        If DataGridView3.Rows.Count = 0 Then
            TextRenderer.DrawText(e.Graphics, "No records found." + vbNewLine + "Please click Add to add a new quick clip", DataGridView3.Font,
                                  DataGridView3.ClientRectangle, DataGridView3.ForeColor, DataGridView3.BackgroundColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End If

    End Sub

    ''' <summary>
    ''' sender is typed Object, so CancelEdit is resolved at run time on whichever grid raised the
    ''' event.
    ''' </summary>
    Private Sub DataGridViews_HandleCreatedOrBindingContextChanged(sender As Object, e As EventArgs) Handles DataGridView1.HandleCreated, DataGridView2.HandleCreated, DataGridView3.HandleCreated, DataGridView1.BindingContextChanged, DataGridView2.BindingContextChanged, DataGridView3.BindingContextChanged
        ' Mono re-creates the grids' windows on hide and show, and then commits each grid's open
        ' cell edit even unchanged: CellValueChanged wrote a hidden tab's row into the current
        ' tab's file. As in LoadQCBS, the open edit is cancelled first.
        sender.CancelEdit()
    End Sub

    ''' <summary>
    ''' Writes an edited row back to disk. It reads Name and Text from the current row, shortens
    ''' either value that IsValidURL accepts when UseUrlShort is on, and then replaces the file line
    ''' at e.RowIndex with the trimmed values joined by ####.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        '# trim values and save
        If DataGridView1.Rows.Count > 0 Then
            Dim myname As String = DataGridView1.CurrentRow.Cells(0).Value
            Dim mydata As String = DataGridView1.CurrentRow.Cells(1).Value
            ' The row index of the change selects the file line; an index of -1 is skipped.
            Dim rowIndex As Integer = e.RowIndex
            If rowIndex > -1 Then
                ' check for urlshortner
                If My.Settings.UseUrlShort Then
                    If IsValidURL(myname) = True Then
                        ' A value that already contains the shortener host text is kept as is, so
                        ' a link is not shortened again when its row is saved a second time.
                        If Not myname.Contains("shortener.example") Then
                            myname = UrlShorten(myname)
                        End If
                    End If

                    If IsValidURL(mydata) = True Then
                        If Not mydata.Contains("shortener.example") Then
                            mydata = UrlShorten(mydata)
                        End If
                    End If
                End If

                ' The whole file is read into a list and written back to replace one line; the
                ' path comes from the selected tab.
                Dim lines As New List(Of String)(IO.File.ReadAllLines(GetCurTabPath))
                lines(rowIndex) = Trim(myname) & "####" & Trim(mydata)
                IO.File.WriteAllLines(GetCurTabPath, lines)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same save logic as the DataGridView1 handler, applied to the second grid.
    ''' </summary>
    Private Sub DataGridView2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellValueChanged
        '# trim values and save
        If DataGridView2.Rows.Count > 0 Then
            Dim myname As String = DataGridView2.CurrentRow.Cells(0).Value
            Dim mydata As String = DataGridView2.CurrentRow.Cells(1).Value
            Dim rowIndex As Integer = e.RowIndex
            If rowIndex > -1 Then
                ' check for urlshortner
                If My.Settings.UseUrlShort Then
                    If IsValidURL(myname) = True Then
                        If Not myname.Contains("shortener.example") Then
                            myname = UrlShorten(myname)
                        End If
                    End If

                    If IsValidURL(mydata) = True Then
                        If Not mydata.Contains("shortener.example") Then
                            mydata = UrlShorten(mydata)
                        End If
                    End If
                End If

                Dim lines As New List(Of String)(IO.File.ReadAllLines(GetCurTabPath))
                lines(rowIndex) = Trim(myname) & "####" & Trim(mydata)
                IO.File.WriteAllLines(GetCurTabPath, lines)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same save logic as the DataGridView1 handler, applied to the third grid.
    ''' </summary>
    Private Sub DataGridView3_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellValueChanged
        '# trim values and save
        If DataGridView3.Rows.Count > 0 Then
            Dim myname As String = DataGridView3.CurrentRow.Cells(0).Value
            Dim mydata As String = DataGridView3.CurrentRow.Cells(1).Value
            Dim rowIndex As Integer = e.RowIndex
            If rowIndex > -1 Then
                ' check for urlshortner
                If My.Settings.UseUrlShort Then
                    If IsValidURL(myname) = True Then
                        If Not myname.Contains("shortener.example") Then
                            myname = UrlShorten(myname)
                        End If
                    End If

                    If IsValidURL(mydata) = True Then
                        If Not mydata.Contains("shortener.example") Then
                            mydata = UrlShorten(mydata)
                        End If
                    End If
                End If

                Dim lines As New List(Of String)(IO.File.ReadAllLines(GetCurTabPath))
                lines(rowIndex) = Trim(myname) & "####" & Trim(mydata)
                IO.File.WriteAllLines(GetCurTabPath, lines)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a name and a text, appends them as one name####text line to the current tab's file
    ''' and reloads that grid. InputBox returns an empty string on Cancel, so cancelling or clearing
    ''' either prompt shows the invalid-input toast and writes nothing.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click

        Dim newName As String = InputBox("QuickClipBoard Name", "QuickClipBoard New", "Clipboard name")
        Dim newData As String = InputBox("QuickClipBoard Content", "QuickClipBoard Content", "Clipboard content")

        If String.IsNullOrEmpty(newName) Or String.IsNullOrEmpty(newData) Then
            ShowToast("Input not valid", "Not valid input please try again.", 3000)
        Else

            'create a StreamWriter and open the file
            Using writer As StreamWriter = New StreamWriter(GetCurTabPath, True)

                ' check for urlshortner
                If My.Settings.UseUrlShort Then
                    If IsValidURL(newName) = True Then
                        If Not newName.Contains("shortener.example") Then
                            newName = UrlShorten(newName)
                        End If
                    End If

                    If IsValidURL(newData) = True Then
                        If Not newData.Contains("shortener.example") Then
                            newData = UrlShorten(newData)
                        End If
                    End If
                End If

                'write some text to the file.
                writer.WriteLine(Trim(newName) & "####" & Trim(newData))

            End Using
            ShowToast("New added", "Added " + newName + " With " + newData, 3000)
        End If

        ' The reload runs on both branches, so after the dialogs the grid and the Quick Select
        ' list reflect the file.
        Call LoadQCBS(GetCurTabPath, GetCurTabGrid)

    End Sub

    ''' <summary>
    ''' Handles clicks on the two button columns, indexes 2 and 3, for rows at index 0 or above. In
    ''' order mode, index 2 moves the row's file line up, index 3 moves it down, and the grid then
    ''' reloads. Otherwise, index 2 copies the row's Text to the clipboard and index 3 passes the
    ''' row index to DeleteQCBRow.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        If TypeOf DirectCast(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewButtonColumn AndAlso e.RowIndex >= 0 Then


            If isOrderMode Then
                Dim rownumber As Integer = e.RowIndex
                Dim totalrownumber As Integer = DataGridView1.Rows.Count
                Log("rownumber : " & rownumber)
                Log("totalrownumber : " & totalrownumber)
                If e.ColumnIndex = 2 Then
                    Log("**** UP BTN Clicked ****")
                    If totalrownumber > 0 Then
                        ' Up swaps a line with the one above it. Example with lines A, B, C and a
                        ' click on row 2: C is removed and inserted at index 1, giving A, C, B. A
                        ' click on row 0 has nothing above it and is ignored.
                        If rownumber > 0 Then
                            Dim lines As New List(Of String)(IO.File.ReadAllLines(GetCurTabPath))
                            Log("Move line " & (rownumber + 1) & " up to line " & rownumber)
                            Dim line = lines(rownumber)
                            lines.RemoveAt(rownumber)
                            lines.Insert(rownumber - 1, line)
                            IO.File.WriteAllLines(GetCurTabPath, lines)
                            ' Reloading rebuilds the rows and button columns, so the grid shows
                            ' the new order and the next click gets fresh row indexes.
                            Call LoadQCBS(GetCurTabPath, GetCurTabGrid)
                        End If
                    End If
                End If
                If e.ColumnIndex = 3 Then
                    Log("**** DOWN BTN Clicked ****")
                    If totalrownumber > 0 Then
                        ' Down is allowed only when a row follows. Example with A, B, C and a
                        ' click on row 0: A is removed and reinserted at index 1, giving B, A, C.
                        ' A click on row 2 is ignored.
                        If (rownumber + 1) < totalrownumber Then
                            Dim lines As New List(Of String)(IO.File.ReadAllLines(GetCurTabPath))
                            Log("Move line " & (rownumber + 1) & " down to line " & (rownumber + 2))
                            Dim line = lines(rownumber)
                            lines.RemoveAt(rownumber)
                            lines.Insert(rownumber + 1, line)
                            IO.File.WriteAllLines(GetCurTabPath, lines)
                            Call LoadQCBS(GetCurTabPath, GetCurTabGrid)
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If e.ColumnIndex = 2 Then
                    ' Copies the Text cell of CurrentRow and confirms with a toast lasting 3000
                    ' ms.
                    Dim final As String = DataGridView1.CurrentRow.Cells(1).Value.ToString
                    Clipboard.SetText(final)
                    ShowToast("Copied to clipboard", final + " copied to clipboard", 3000)

                End If
                If e.ColumnIndex = 3 Then
                    DeleteQCBRow(e.RowIndex)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same click logic as the DataGridView1 handler, applied to the second grid and its row count.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

        If TypeOf DirectCast(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewButtonColumn AndAlso e.RowIndex >= 0 Then


            If isOrderMode Then
                Dim rownumber As Integer = e.RowIndex
                Dim totalrownumber As Integer = DataGridView2.Rows.Count
                Log("rownumber : " & rownumber)
                Log("totalrownumber : " & totalrownumber)
                If e.ColumnIndex = 2 Then
                    Log("**** UP BTN Clicked ****")
                    If totalrownumber > 0 Then
                        If rownumber > 0 Then
                            Dim lines As New List(Of String)(IO.File.ReadAllLines(GetCurTabPath))
                            Log("Move line " & (rownumber + 1) & " up to line " & rownumber)
                            Dim line = lines(rownumber)
                            lines.RemoveAt(rownumber)
                            lines.Insert(rownumber - 1, line)
                            IO.File.WriteAllLines(GetCurTabPath, lines)
                            Call LoadQCBS(GetCurTabPath, GetCurTabGrid)
                        End If
                    End If
                End If
                If e.ColumnIndex = 3 Then
                    Log("**** DOWN BTN Clicked ****")
                    If totalrownumber > 0 Then
                        If (rownumber + 1) < totalrownumber Then
                            Dim lines As New List(Of String)(IO.File.ReadAllLines(GetCurTabPath))
                            Log("Move line " & (rownumber + 1) & " down to line " & (rownumber + 2))
                            Dim line = lines(rownumber)
                            lines.RemoveAt(rownumber)
                            lines.Insert(rownumber + 1, line)
                            IO.File.WriteAllLines(GetCurTabPath, lines)
                            Call LoadQCBS(GetCurTabPath, GetCurTabGrid)
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If e.ColumnIndex = 2 Then
                    Dim final As String = DataGridView2.CurrentRow.Cells(1).Value.ToString
                    Clipboard.SetText(final)
                    ShowToast("Copied to clipboard", final + " copied to clipboard", 3000)

                End If
                If e.ColumnIndex = 3 Then
                    DeleteQCBRow(e.RowIndex)
                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Same click logic as the DataGridView1 handler, applied to the third grid and its row count.
    ''' </summary>
    Private Sub DataGridView3_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellContentClick

        If TypeOf DirectCast(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewButtonColumn AndAlso e.RowIndex >= 0 Then

            If isOrderMode Then
                Dim rownumber As Integer = e.RowIndex
                Dim totalrownumber As Integer = DataGridView3.Rows.Count
                Log("rownumber : " & rownumber)
                Log("totalrownumber : " & totalrownumber)
                If e.ColumnIndex = 2 Then
                    Log("**** UP BTN Clicked ****")
                    If totalrownumber > 0 Then
                        If rownumber > 0 Then
                            Dim lines As New List(Of String)(IO.File.ReadAllLines(GetCurTabPath))
                            Log("Move line " & (rownumber + 1) & " up to line " & rownumber)
                            Dim line = lines(rownumber)
                            lines.RemoveAt(rownumber)
                            lines.Insert(rownumber - 1, line)
                            IO.File.WriteAllLines(GetCurTabPath, lines)
                            Call LoadQCBS(GetCurTabPath, GetCurTabGrid)
                        End If
                    End If
                End If
                If e.ColumnIndex = 3 Then
                    Log("**** DOWN BTN Clicked ****")
                    If totalrownumber > 0 Then
                        If (rownumber + 1) < totalrownumber Then
                            Dim lines As New List(Of String)(IO.File.ReadAllLines(GetCurTabPath))
                            Log("Move line " & (rownumber + 1) & " down to line " & (rownumber + 2))
                            Dim line = lines(rownumber)
                            lines.RemoveAt(rownumber)
                            lines.Insert(rownumber + 1, line)
                            IO.File.WriteAllLines(GetCurTabPath, lines)
                            Call LoadQCBS(GetCurTabPath, GetCurTabGrid)
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If e.ColumnIndex = 2 Then
                    Dim final As String = DataGridView3.CurrentRow.Cells(1).Value.ToString
                    Clipboard.SetText(final)
                    ShowToast("Copied to clipboard", final + " copied to clipboard", 3000)

                End If
                If e.ColumnIndex = 3 Then
                    DeleteQCBRow(e.RowIndex)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Double-clicking any cell passes its value to HandleDblClick, so a Name or Text that looks
    ''' like a link is opened; the other two grids do the same.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick

        'sanity check for valid row/col
        If (e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0) Then
            Log("**** CELL DOUBLE CLICK ****")
            Dim strval As String = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            HandleDblClick(strval)
        End If

    End Sub
    Private Sub DataGridView2_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseDoubleClick

        'sanity check for valid row/col
        If (e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0) Then
            Log("**** CELL DOUBLE CLICK ****")

            Dim strval As String = DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            HandleDblClick(strval)
        End If

    End Sub
    Private Sub DataGridView3_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView3.CellMouseDoubleClick

        'sanity check for valid row/col
        If (e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0) Then
            Log("**** CELL DOUBLE CLICK ****")

            Dim strval As String = DataGridView3.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            HandleDblClick(strval)

        End If

    End Sub

    Public Shared Sub HandleDblClick(strval As String)
        If (strval.StartsWith("http://", StringComparison.CurrentCultureIgnoreCase) Or
            strval.StartsWith("https://", StringComparison.CurrentCultureIgnoreCase)) Then

            System.Diagnostics.Process.Start(strval)
        End If

        If (strval.StartsWith("www.", StringComparison.CurrentCultureIgnoreCase)) Then

            System.Diagnostics.Process.Start("https://" + strval)

        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon and choosing the Show menu item both restore the window
    ''' through ShowApp.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick, ToolStripMenuItem_show.Click

        ShowApp()

    End Sub

    ''' <summary>
    ''' A click with any button except the right one restores the window; the right button is left
    ''' to open the tray context menu.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseClick

        If Not e.Button = MouseButtons.Right Then
            ShowApp()

        End If

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ExitApp()
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        CloseApp()
    End Sub

    Private Sub Btn_help_Click(sender As Object, e As EventArgs) Handles Btn_help.Click
        Help.Show()
    End Sub

    ''' <summary>
    ''' Activate gives Settings focus, including when it was already open behind other windows.
    ''' </summary>
    Private Sub BtnSettings_Click(sender As Object, e As EventArgs) Handles BtnSettings.Click
        Settings.Show()
        Settings.Activate()
    End Sub

    ''' <summary>
    ''' When quick change is off, the Quick Select entries are removed from the tray menu by key
    ''' before it shows. RemoveByKey does nothing for a key that is already gone, so later openings
    ''' pass without error.
    ''' </summary>
    Private Sub ContextMenuStripSystray_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripSystray.Opening
        If Not My.Settings.EnableQuickChange Then
            ContextMenuStripSystray.Items.RemoveByKey("ToolStripMenuItem1")
            ContextMenuStripSystray.Items.RemoveByKey("ToolStripComboBox1")
            ContextMenuStripSystray.Items.RemoveByKey("ToolStripSeparator1")
        End If
    End Sub

    Private Sub ToolStripMenuItemExit_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemExit.Click
        ExitApp()
    End Sub

    ''' <summary>
    ''' Picking an entry copies its text to the clipboard and shows a toast; the combo text is then
    ''' cleared.
    ''' </summary>
    Private Sub ToolStripComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        Dim selected As String = ToolStripComboBox1.Text
        Clipboard.SetText(selected)
        ShowToast("Copied to clipboard", selected + " copied to clipboard", 3000)
        ToolStripComboBox1.Text = ""
    End Sub

    Private Sub ToolStripMenuItem_about_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_about.Click
        About.Show()
    End Sub
    Private Sub ToolStripMenuItem_help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_help.Click
        Help.Show()
    End Sub
    Private Sub ToolStripMenuItem_changelog_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_changelog.Click
        Changelog.Show()
    End Sub

    ''' <summary>
    ''' Hiding and disposing the tray icon on close keeps a stale icon from staying in the
    ''' notification area.
    ''' </summary>
    Private Sub Main_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' make sure no icons reside in tray area
        NotifyIcon1.Visible = False
        NotifyIcon1.Dispose()
    End Sub

    ''' <summary>
    ''' Toggles order mode, and the button text names the mode the next click switches to. Only the
    ''' current tab's grid is rebuilt here; the other grids get the new button labels when LoadQCBS
    ''' next runs for them.
    ''' </summary>
    Private Sub Btn_Order_Click(sender As Object, e As EventArgs) Handles Btn_Order.Click
        If isOrderMode Then
            isOrderMode = False
            Btn_Order.Text = "Order mode"
        Else
            isOrderMode = True
            Btn_Order.Text = "Normal mode"

        End If
        Call LoadQCBS(GetCurTabPath, GetCurTabGrid)
    End Sub

    ''' <summary>
    ''' Runs once: it disables itself first, then moves the app to the tray by leaving the taskbar,
    ''' showing the tray icon and hiding the form.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        '# Stop timer
        Timer1.Enabled = False

        '# Hide to tray
        Me.ShowInTaskbar = False
        Me.NotifyIcon1.Visible = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' curTab follows the tab control, so every handler that goes through GetCurTabPath or
    ''' GetCurTabGrid acts on the visible tab.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        curTab = TabControl1.SelectedIndex
    End Sub
End Class
