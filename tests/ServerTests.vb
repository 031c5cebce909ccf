''' <summary>
''' Checks the parts that talk to web servers: shortening links on add and on edit, the update check
''' and the package download. Shortened values are recognised by the ShortLink pattern. Each test
''' starts the window with Program.Start and reads stored clips back through Lines.
''' </summary>
Public Class ServerTests
    ''' <summary>
    ''' Anchored at both ends, so a longer link that merely contains the short host does not match.
    ''' </summary>
    Private Shared ReadOnly ShortLink As New Text.RegularExpressions.Regex("^https://shortener\.example/\w+$")

    ''' <summary>
    ''' The added link and an edited link must both be stored shortened, each to a different short
    ''' link, while a value already on the short host is stored as typed.
    ''' </summary>
    <Fact>
    Public Sub AddedAndEditedLinksAreStoredShortened()
        UI.Run(Sub()
                   Dim main = Program.Start(withSettings:=Sub() Settings.UseUrlShort = True)
                   UI.Answer(UI.Type("Docs"), UI.Type("www.example.org/page"))
                   main.BtnAdd.PerformClick()
                   ' Splits with StringSplitOptions.None, so a clip with an empty text still
                   ' yields a second element.
                   Dim stored = Lines(1).Single().Split({"####"}, StringSplitOptions.None)
                   Assert.Equal("Docs", stored(0))
                   Assert.Matches(ShortLink, stored(1))

                   Dim grid = main.DataGridView1
                   grid.CurrentCell = grid(1, 0)
                   grid(1, 0).Value = "https://example.org/other"
                   Dim edited = Lines(1).Single().Split({"####"}, StringSplitOptions.None)(1)
                   Assert.Matches(ShortLink, edited)
                   Assert.NotEqual(stored(1), edited)

                   grid(1, 0).Value = "https://shortener.example/kept"
                   Assert.Equal({"Docs####https://shortener.example/kept"}, Lines(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub UpdateCheckAnswersNewOnlyForAnOlderVersion()
        UI.Run(Sub()
                   Program.Start()
                   ' Against the default update server the running version must count as older and
                   ' get "new"; after UpdateServerUrl points to port 18766, any other answer
                   ' passes.
                   Assert.Equal("new", Forms.Settings.checkForUpdates())
                   ' The second stand-in server announces the program's own version as the latest.
                   Settings("UpdateServerUrl") = "http://127.0.0.1:18766"
                   Assert.NotEqual("new", Forms.Settings.checkForUpdates())
               End Sub)
    End Sub

    <Fact>
    Public Sub StartMinimizedAsksOnceAboutANewVersionAndShowsAgainFromTheTray()
        UI.Run(Sub()
                   Dim questions As New List(Of String)
                   ' answerNo records the title of each dialog it handles; ten are provided, but
                   ' the final assertion requires exactly one, "Update available", so showing the
                   ' window from the tray must not ask again.
                   Dim answerNo As Action(Of Form) = Sub(dialog)
                                                        questions.Add(dialog.Text)
                                                        UI.Press("No")(dialog)
                                                    End Sub
                   UI.Answer(Enumerable.Repeat(answerNo, 10).ToArray())
                   Dim main = Program.Start(withSettings:=Sub()
                                                              Settings.StartMinimized = True
                                                              Settings.CheckUpdatesOnStart = True
                                                          End Sub)
                   ' Pumps messages for 500 ms with Application.DoEvents, so timer ticks and
                   ' posted messages get handled; sleeping instead would block them.
                   Dim waitPastTheTimer = Sub()
                                              Dim until = Date.Now.AddMilliseconds(500)
                                              While Date.Now < until
                                                  Application.DoEvents()
                                              End While
                                          End Sub
                   waitPastTheTimer()
                   Assert.False(main.Visible)
                   UI.Raise(main.NotifyIcon1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   waitPastTheTimer()
                   Assert.True(main.Visible)
                   Assert.Equal({"Update available"}, questions)
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadSavesTheLatestPackage()
        UI.Run(Sub()
                   Program.Start()
                   Dim saved = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads", "QuickClipBoard.zip")
                   ' The old file is deleted first so the comparison cannot pass on a download
                   ' left by an earlier run; the saved file must match update-package.zip byte for
                   ' byte.
                   File.Delete(saved)
                   Forms.Settings.downloadLatestUpdate()
                   Assert.Equal(File.ReadAllBytes(Path.Combine(Application.StartupPath, "update-package.zip")), File.ReadAllBytes(saved))
               End Sub)
    End Sub
End Class
