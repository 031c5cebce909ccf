''' <summary>
''' Shows a fixed help text covering the buttons, order mode, link double-clicks, the tray menu and
''' the Alt hotkeys. The text is assigned through Lines, so each array entry becomes one line of the
''' box and the empty entries give blank lines between sections. As in the About, Changelog and
''' DebugLog windows, dark mode is applied after the content is set, and only when
''' My.Settings.DarkMode is true.
''' </summary>
Public Class Help

    Private Sub Help_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox_help.Lines = {
            "QuickClipBoard keeps named text clips in three tabs.",
            "",
            "Add: asks for a name and a text and adds the clip to the open tab.",
            "Copy: puts the clip's text on the clipboard.",
            "X: deletes the clip after asking.",
            "Edit: click a Name or Text cell and type; the change is saved at once.",
            "Order mode: the buttons become Up and Down to move clips; Normal mode switches back.",
            "Double-click a cell holding a link (http://, https:// or www.) to open it in the browser.",
            "Tray icon: click to show the window. Its menu has Show, Quick Select (copy a clip),",
            "Help, Changelog, About and Exit.",
            "",
            "Hotkeys:",
            "Alt+1, Alt+2, Alt+3: open tab 1, 2 or 3",
            "Alt+O or Alt+N: switch order mode",
            "Alt+A: add a clip",
            "Alt+H: hide the window",
            "Alt+E: exit",
            "Alt+S: show the window",
            "Alt+W: close the open Help, About, Changelog or Settings window, then hide"}
        If My.Settings.DarkMode Then
            Tools.SetDarkMode()
        End If
    End Sub

End Class
