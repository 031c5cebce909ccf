''' <summary>
''' Drives the main window through its buttons, grid cells, tray icon, tray menu and WndProc. After
''' each action it checks both what the grids show and what Lines(n) gives back for list n. Each
''' test starts the window with Program.Start and the tab contents it needs, every clip written as a
''' name and a text joined by "####". Rows and columns count from 0; the columns are Name, Text and
''' two button columns whose captions change in order mode.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' The name is typed as " Phone " and expected back as "Phone" in the stored line, so names are
    ''' trimmed before saving; the new row's second column must hold the text.
    ''' </summary>
    <Fact>
    Public Sub AddAppendsTheTypedClipAndRefusesAnEmptyOne()
        UI.Run(Sub()
                   Dim main = Program.Start(tab1:={"A####a"})
                   UI.Answer(UI.Type(" Phone "), UI.Type("555 1234"))
                   main.BtnAdd.PerformClick()
                   Assert.Equal({"A####a", "Phone####555 1234"}, Lines(1))
                   Assert.Equal("555 1234", main.DataGridView1.Rows(1).Cells(1).Value)

                   UI.Answer(UI.Type("Empty"), UI.Type(""))
                   main.BtnAdd.PerformClick()
                   ' An empty text must not be appended: the list stays at two lines, and the
                   ' refusal shows up only as the tray balloon's title.
                   Assert.Equal(2, Lines(1).Length)
                   Assert.Equal("Input not valid", main.NotifyIcon1.BalloonTipTitle)
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyPutsTheRowsTextOnTheClipboard()
        UI.Run(Sub()
                   Dim main = Program.Start(tab1:={"A####first", "B####second"})
                   ' The expected clipboard text is the second row's Text value, "second", not its
                   ' name.
                   UI.ClickCell(main.DataGridView1, 2, 1)
                   Assert.Equal("second", Clipboard.GetText())
               End Sub)
    End Sub

    ''' <summary>
    ''' The same Delete cell is clicked twice: after No all three lines remain, and after Yes
    ''' "B####b" is gone and "C" moves up to grid row 1, so file and grid must stay in step.
    ''' </summary>
    <Fact>
    Public Sub DeleteRemovesTheLineOnlyWhenAnsweredYes()
        UI.Run(Sub()
                   Dim main = Program.Start(tab1:={"A####a", "B####b", "C####c"})
                   UI.Answer(UI.Press("No"))
                   UI.ClickCell(main.DataGridView1, 3, 1)
                   Assert.Equal(3, Lines(1).Length)

                   UI.Answer(UI.Press("Yes"))
                   UI.ClickCell(main.DataGridView1, 3, 1)
                   Assert.Equal({"A####a", "C####c"}, Lines(1))
                   Assert.Equal("C", main.DataGridView1.Rows(1).Cells(0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub EditingACellRewritesOnlyItsLineTrimmed()
        UI.Run(Sub()
                   Dim main = Program.Start(tab1:={"A####a", "B####b", "C####c"})
                   Dim grid = main.DataGridView1
                   ' A cleared cell is saved, and loads again as an empty cell.
                   grid.CurrentCell = grid(1, 2)
                   grid.BeginEdit(True)
                   grid.EditingControl.Text = ""
                   grid.EndEdit()
                   main.Btn_Order.PerformClick()
                   Assert.Equal("", grid(1, 2).Value)

                   grid.CurrentCell = grid(1, 1)
                   ' Setting the value directly, without BeginEdit, must still reach storage; only
                   ' B's line changes, its text trimmed, and C keeps the empty text from the step
                   ' before.
                   grid(1, 1).Value = "  changed  "
                   Assert.Equal({"A####a", "B####changed", "C####"}, Lines(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub OrderModeMovesLinesUpAndDownWithinTheList()
        UI.Run(Sub()
                   Dim main = Program.Start(tab1:={"A####a", "B####b", "C####c"})
                   Dim grid = main.DataGridView1
                   ' In order mode the button names the mode it returns to, and the two button
                   ' columns are relabelled Up and Down.
                   main.Btn_Order.PerformClick()
                   Assert.Equal("Normal mode", main.Btn_Order.Text)
                   Assert.Equal({"Up", "Down"}, {grid.Columns(2).HeaderText, grid.Columns(3).HeaderText})

                   ' Up on row 2 swaps C above B, giving A, C, B.
                   UI.ClickCell(grid, 2, 2)
                   Assert.Equal({"A####a", "C####c", "B####b"}, Lines(1))
                   ' Up on the first row and Down on the last row must leave the order unchanged,
                   ' since neither row has a neighbour in that direction.
                   UI.ClickCell(grid, 2, 0)
                   UI.ClickCell(grid, 3, 2)
                   Assert.Equal({"A####a", "C####c", "B####b"}, Lines(1))
                   ' Down on row 0 swaps A with C, giving C, A, B.
                   UI.ClickCell(grid, 3, 0)
                   Assert.Equal({"C####c", "A####a", "B####b"}, Lines(1))

                   main.Btn_Order.PerformClick()
                   Assert.Equal("Order mode", main.Btn_Order.Text)
                   Assert.Equal("Copy", grid.Columns(2).HeaderText)
               End Sub)
    End Sub

    ''' <summary>
    ''' With the second tab selected, both the add and the delete must touch only list 2 and
    ''' DataGridView2; afterwards list 1 and its one-row grid must be unchanged.
    ''' </summary>
    <Fact>
    Public Sub TheSelectedTabsListIsTheOneChanged()
        UI.Run(Sub()
                   Dim main = Program.Start(tab1:={"A####a"}, tab2:={"W####work"})
                   main.TabControl1.SelectedIndex = 1
                   UI.Answer(UI.Type("N"), UI.Type("new"))
                   main.BtnAdd.PerformClick()
                   Assert.Equal({"W####work", "N####new"}, Lines(2))
                   Assert.Equal(2, main.DataGridView2.Rows.Count)

                   UI.Answer(UI.Press("Yes"))
                   UI.ClickCell(main.DataGridView2, 3, 0)
                   Assert.Equal({"N####new"}, Lines(2))
                   Assert.Equal({"A####a"}, Lines(1))
                   Assert.Equal(1, main.DataGridView1.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyTabDrawsItsHint()
        UI.Run(Sub()
                   Dim grid = Program.Start().DataGridView1
                   Using picture As New Drawing.Bitmap(grid.Width, grid.Height)
                       grid.DrawToBitmap(picture, New Drawing.Rectangle(0, 0, grid.Width, grid.Height))
                       ' Counts pixels darker than brightness 0.25 in a 24-pixel band around the
                       ' grid's vertical middle; any hint text drawn there should give more than
                       ' ten of them.
                       Dim dark = From x In Enumerable.Range(0, grid.Width), y In Enumerable.Range(grid.Height \ 2 - 12, 24)
                                  Where picture.GetPixel(x, y).GetBrightness() < 0.25
                       Dim textPixels = dark.Count()
                       Assert.True(textPixels > 10, "no hint text drawn")
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub HideThenShowFromTheTrayIconAndItsMenu()
        UI.Run(Sub()
                   Dim main = Program.Start(tab1:={"A####a"}, tab2:={"B####b"})
                   ' Closing hides the window and drops it from the taskbar instead of exiting; a
                   ' left click on the tray icon and the menu's Show item must each bring it back.
                   main.BtnClose.PerformClick()
                   Assert.False(main.Visible)
                   Assert.False(main.ShowInTaskbar)
                   UI.Raise(main.NotifyIcon1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Assert.True(main.Visible)
                   Assert.True(main.ShowInTaskbar)

                   main.BtnClose.PerformClick()
                   main.ToolStripMenuItem_show.PerformClick()
                   Assert.True(main.Visible)
                   ' Switching tabs after showing again, with messages pumped, must not change
                   ' either stored list.
                   main.TabControl1.SelectedIndex = 1
                   Application.DoEvents()
                   Assert.Equal({"A####a"}, Lines(1))
                   Assert.Equal({"B####b"}, Lines(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub QuickSelectCopiesAChosenClipAndGoesWhenSwitchedOff()
        UI.Run(Sub()
                   Dim main = Program.Start(tab1:={"A####alpha"}, tab2:={"B####beta"})
                   Dim quick = main.ToolStripComboBox1
                   ' Quick Select lists the texts of the clips from every tab, here tab 1's before
                   ' tab 2's; choosing index 1 copies "beta".
                   Assert.Equal({"alpha", "beta"}, quick.Items.Cast(Of String)().ToArray())
                   quick.SelectedIndex = 1
                   Assert.Equal("beta", Clipboard.GetText())
                   main.Btn_Order.PerformClick()
                   ' After order mode the items are compared sorted, so only the set of texts must
                   ' survive the switch, not their order.
                   Assert.Equal({"alpha", "beta"}, quick.Items.Cast(Of String)().OrderBy(Function(text) text).ToArray())

                   ' With EnableQuickChange off, opening and closing the tray menu must remove the
                   ' combo box from it.
                   Settings.EnableQuickChange = False
                   main.ContextMenuStripSystray.Show(0, 0)
                   main.ContextMenuStripSystray.Close()
                   Assert.False(main.ContextMenuStripSystray.Items.ContainsKey("ToolStripComboBox1"))
               End Sub)
    End Sub

    <Fact>
    Public Sub HotkeysDoWhatWndProcSays()
        UI.Run(Sub()
                   Dim main = Program.Start()
                   ' Sends WM_HOTKEY through WndProc with the id in wParam, the way a registered
                   ' hotkey arrives, so no real key press is needed.
                   Dim hotkey = Sub(id As Integer) UI.Raise(main, "WndProc", Message.Create(main.Handle, Global.QuickClipBoard.Main.WM_HOTKEY, New IntPtr(id), IntPtr.Zero))
                   ' Expected effects: id 2 selects the second tab and sets Main.curTab to 1, 4
                   ' enters order mode, 7 hides the window and 9 shows it again.
                   hotkey(2)
                   Assert.Equal(1, main.TabControl1.SelectedIndex)
                   Assert.Equal(1, Global.QuickClipBoard.Main.curTab)
                   hotkey(4)
                   Assert.Equal("Normal mode", main.Btn_Order.Text)
                   hotkey(7)
                   Assert.False(main.Visible)
                   hotkey(9)
                   Assert.True(main.Visible)

                   Forms.Help.Show()
                   ' Id 10 first closes the open Help window and leaves the main window shown;
                   ' only a second press, with no such window left, hides it.
                   hotkey(10)
                   Assert.False(Application.OpenForms.OfType(Of Global.QuickClipBoard.Help)().Any())
                   Assert.True(main.Visible)
                   hotkey(10)
                   Assert.False(main.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickHandsOnlyLinksToTheBrowser()
        UI.Run(Sub()
                   Dim grid = Program.Start(tab1:={"Site####www.example.org", "Note####plain text"}).DataGridView1
                   Dim doubleClick = Sub(row As Integer) UI.Raise(grid, "OnCellMouseDoubleClick", New DataGridViewCellMouseEventArgs(1, row, 5, 5, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)))
                   doubleClick(1)
                   ' This Mono build can't hand a URL to a browser: Process.Start fails with the URL.
                   Assert.Throws(Of ComponentModel.Win32Exception)(Sub() doubleClick(0))
               End Sub)
    End Sub
End Class
