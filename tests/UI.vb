''' <summary>
''' Runs each test body on one STA thread, where the program's default form instances (Main,
''' Settings, ...) live, and answers the modal dialogs that the program opens there.
''' </summary>
Public Module UI
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly worker As Threading.Thread = StartWorker()
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New HashSet(Of Form)
    Private answerTimer As Timer

    Private Function StartWorker() As Threading.Thread
        Dim thread As New Threading.Thread(Sub()
                                               For Each body In work.GetConsumingEnumerable()
                                                   body()
                                               Next
                                           End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        ' Closes the last test's windows before the tests' domain unloads: under Mono, a tray icon
        ' left to its finalizer can make the unload time out.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Run(AddressOf CloseOpenForms)
        Return thread
    End Function

    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             body()
                             Application.DoEvents()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             answers.Clear()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Answers the next modal dialogs that open, one step each, in order.</summary>
    Public Sub Answer(ParamArray steps As Action(Of Form)())
        For Each stepToTake In steps
            answers.Enqueue(stepToTake)
        Next
        If answerTimer Is Nothing Then
            answerTimer = New Timer With {.Interval = 50}
            AddHandler answerTimer.Tick, AddressOf AnswerOpenDialog
        End If
        answerTimer.Start()
    End Sub

    Private Sub AnswerOpenDialog(sender As Object, e As EventArgs)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f))
        If dialog Is Nothing OrElse answers.Count = 0 Then Return
        answered.Add(dialog)
        ' Mono shows a file dialog's form again on its next ShowDialog.
        AddHandler dialog.VisibleChanged, Sub() If Not dialog.Visible Then answered.Remove(dialog)
        Dim stepToTake = answers.Dequeue()
        If answers.Count = 0 Then answerTimer.Stop()
        stepToTake(dialog)
    End Sub

    Public Function Controls(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Return parent.Controls.OfType(Of T)().Concat(parent.Controls.Cast(Of Control)().SelectMany(Function(c) Controls(Of T)(c)))
    End Function

    Public Function Press(buttonText As String) As Action(Of Form)
        Return Sub(dialog) Controls(Of Button)(dialog).First(Function(b) b.Text.Replace("&", "") = buttonText).PerformClick()
    End Function

    ''' <summary>Types the text into the dialog's box and presses OK.</summary>
    Public Function Type(text As String) As Action(Of Form)
        Return Sub(dialog)
                   Controls(Of TextBox)(dialog).First().Text = text
                   Press("OK")(dialog)
               End Sub
    End Function

    ''' <summary>Chooses the path in a file dialog and presses its Open or Save button.</summary>
    Public Function Choose(path As String, button As String) As Action(Of Form)
        Return Sub(dialog)
                   Controls(Of ComboBox)(dialog).Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First().Text = path
                   Press(button)(dialog)
               End Sub
    End Function

    ''' <summary>Raises an event as a user's action does, through the control's On... method.</summary>
    Public Sub Raise(target As Object, onMethod As String, args As Object)
        Try
            target.GetType().GetMethod(onMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(target, {args})
        Catch ex As Reflection.TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>Clicks a button cell of a grid: the clicked cell becomes the current one.</summary>
    Public Sub ClickCell(grid As DataGridView, column As Integer, row As Integer)
        grid.CurrentCell = grid(column, row)
        Raise(grid, "OnCellContentClick", New DataGridViewCellEventArgs(column, row))
    End Sub
End Module

''' <summary>
''' Starts the program's main window the way a fresh start would: default settings, the given
''' lines in data\qcbs1.txt to qcbs3.txt beside the program, and the default Main instance
''' loaded and shown. Must run inside UI.Run.
''' </summary>
Friend Module Program
    Public ReadOnly Property Forms As Global.QuickClipBoard.My.MyProject.MyForms
        Get
            Return Global.QuickClipBoard.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Settings As Global.QuickClipBoard.My.MySettings
        Get
            Return Global.QuickClipBoard.My.MySettings.Default
        End Get
    End Property

    Public Function DataFile(tab As Integer) As String
        Return Path.Combine(Application.StartupPath, "data", "qcbs" & tab & ".txt")
    End Function

    Public Function Start(Optional tab1 As String() = Nothing, Optional tab2 As String() = Nothing, Optional tab3 As String() = Nothing, Optional withSettings As Action = Nothing) As Global.QuickClipBoard.Main
        CloseOpenForms()
        ' A first start: no saved settings (Mono keeps them in a folder named after the tests).
        Dim appData = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        For Each saved In Directory.GetDirectories(appData).SelectMany(Function(folder) Directory.GetDirectories(folder, "QuickClipBoard.Tests*"))
            Directory.Delete(saved, True)
        Next
        Settings.Reload()
        ' The tests' app domain has no program config under Mono: point the program at the
        ' stand-in server that the test command starts.
        Settings("UrlShortenerUrl") = "http://127.0.0.1:18765"
        Settings("UpdateServerUrl") = "http://127.0.0.1:18765"
        If withSettings IsNot Nothing Then withSettings()
        For Each folder In {"data", "logs", "backups", "temp"}
            If Directory.Exists(Path.Combine(Application.StartupPath, folder)) Then Directory.Delete(Path.Combine(Application.StartupPath, folder), True)
        Next
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "data"))
        Dim tabs = {tab1, tab2, tab3}
        For number = 1 To 3
            If tabs(number - 1) IsNot Nothing Then File.WriteAllLines(DataFile(number), tabs(number - 1))
        Next
        Global.QuickClipBoard.Main.curTab = 0
        Forms.Main.Show()
        Application.DoEvents()
        Return Forms.Main
    End Function

    Public Sub CloseOpenForms()
        For Each openForm In Application.OpenForms.Cast(Of Form)().ToList()
            openForm.Close()
        Next
    End Sub

    Public Function Lines(tab As Integer) As String()
        Return File.ReadAllLines(DataFile(tab))
    End Function
End Module
