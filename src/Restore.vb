Public Class Restore
    Public Shared filelist As New List(Of String)
    Public Shared filelistSelected As New List(Of String)

    Private Sub Restore_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' filelist and filelistSelected are Shared and outlive this form, so they are reset here
        ' to stay aligned with this instance's ListBox1, where nothing is selected yet.
        filelist.Clear()
        filelistSelected.Clear()

        Dim backupFiles As String()
        backupFiles = System.IO.Directory.GetFiles(Main.backupPath, "qcbs*_backup_*.txt")

        'Group value1       Backup Folder's backup files
        '& "_backup_"       Backup Filename's Search identifier
        'year (0, 4)        0 starts the position to extract from beginning, 4 fix length desired
        'month (4, 2)       4 starts the position from the number four, 2 fix length desired
        'day (6, 2)         6 starts the position from the number six, 2 fix length desired
        'time (8, 6)        8 starts the position from the number eight, 6 fix length desired

        For Each item In backupFiles
            If System.IO.File.Exists(item) Then


                Dim filename As String = System.IO.Path.GetFileName(item)
                'qcsb - 2021 - 09 - 02
                Dim arrSplit As String() = filename.Split(New Char() {"_"c})

                Dim listName As String = arrSplit(0)
                ' With a name like "qcbs1_backup_20210902143000.txt", arrSplit(2) is
                ' "20210902143000.txt", giving year 2021, month 09, day 02 and time 143000. Names
                ' with fewer than three "_" parts, or a third part shorter than 14 characters,
                ' throw here.
                Dim year As String = arrSplit(2).Substring(0, 4)
                Dim month As String = arrSplit(2).Substring(4, 2)
                Dim day As String = arrSplit(2).Substring(6, 2)
                Dim time As String = arrSplit(2).Substring(8, 6)

                'Create the string
                Dim line As String = listName + " - " + year + " - " + month + " - " + day

                ListBox1.Items.Add(line)
                ' filelist is filled in the same loop and order as ListBox1, so an index into
                ' ListBox1 is also an index into filelist.
                filelist.Add(filename)
            End If
        Next
        If My.Settings.DarkMode Then
            Tools.SetDarkMode()
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim tmpstr As String = ""
        ListBox2.Items.Clear()
        Dim elementcount As Integer = 0
        Dim rowcount As Integer = 0
        filelistSelected.Clear()

        For Each itemSelected As Integer In ListBox1.SelectedIndices
            tmpstr = tmpstr + ListBox1.Items.Item(itemSelected).ToString() + Environment.NewLine
            ' filelistSelected follows SelectedIndices order, which the preview and the restore
            ' both rely on.
            filelistSelected.Add(filelist.Item(itemSelected))
        Next

        ListBox2.Items.Clear()
        For Each item In filelistSelected
            ListBox2.Items.Add("-------------------------------------------------------")
            ' elementcount walks SelectedIndices in step with filelistSelected, so each header
            ' names the file listed under it.
            ListBox2.Items.Add("######### " + ListBox1.Items.Item(ListBox1.SelectedIndices(elementcount)).ToString + " #########")
            ListBox2.Items.Add("-------------------------------------------------------")

            'Open File
            For Each line In IO.File.ReadAllLines(Main.backupPath & "\" & item)
                If line = "" Then
                Else
                    Dim result() As String

                    ' Split on the first "####", as LoadQCBS does, so "abc####d#f" gives
                    ' {"abc", "d#f"}. A line without it shows an empty text.
                    result = line.Split(New String() {"####"}, 2, StringSplitOptions.None)
                    ReDim Preserve result(1)

                    ListBox2.Items.Add(result(0) + " - " + result(1))
                End If

                rowcount = rowcount + 1
            Next
            elementcount = elementcount + 1
        Next

    End Sub

    Private Sub BtnRestore_Click(sender As Object, e As EventArgs) Handles BtnRestore.Click
        Dim res As MsgBoxResult
        Tools.Log("********** RESTORE ************")
        Dim filecount As Integer = 0
        Dim rowcount As Integer = 0
        Dim additionalMsgbox As String = ""

        'clearbeforerestore User's decision
        If CheckBox_clearbeforerestore.Checked Then additionalMsgbox = "Note: All current lists will be cleared before restoring backups" + Environment.NewLine

        res = MsgBox("You sure you want to restore selected?" + additionalMsgbox, MsgBoxStyle.YesNo, "Restore backups?")
        Select Case res
            Case MsgBoxResult.Yes

                For Each myTextFile In filelistSelected

                    'Open backup File and save to array
                    Dim currentfile As String()
                    currentfile = IO.File.ReadAllLines(Main.backupPath & "\" & myTextFile)

                    Dim curfilepath As String = ""
                    ' "qcbs1" is tested first, so a name containing more than one of these tags
                    ' goes to list 1.
                    If myTextFile.Contains("qcbs1") Then
                        Tools.Log("selItem contains : qcbs1")
                        If CheckBox_clearbeforerestore.Checked Then
                            ' As in LoadQCBS: Mono commits the open cell edit on Rows.Clear, and
                            ' CellValueChanged then wrote that row into the current tab's file.
                            Main.DataGridView1.CancelEdit()
                            Main.DataGridView1.Rows.Clear()
                        End If
                        curfilepath = Main.newPath1
                    ElseIf myTextFile.Contains("qcbs2") Then
                        Tools.Log("selItem contains : qcbs2")
                        If CheckBox_clearbeforerestore.Checked Then
                            Main.DataGridView2.CancelEdit()
                            Main.DataGridView2.Rows.Clear()
                        End If
                        curfilepath = Main.newPath2
                    ElseIf myTextFile.Contains("qcbs3") Then
                        Tools.Log("selItem contains : qcbs3")
                        If CheckBox_clearbeforerestore.Checked Then
                            Main.DataGridView3.CancelEdit()
                            Main.DataGridView3.Rows.Clear()
                        End If
                        curfilepath = Main.newPath3
                    End If
                    Tools.Log("myTextFile : " & myTextFile)
                    Tools.Log("curfilepath : " & curfilepath)

                    Tools.Log("CheckBox_clearbeforerestore.Checked : " & CheckBox_clearbeforerestore.Checked)

                    'Delete qcbs file if selected
                    If CheckBox_clearbeforerestore.Checked Then
                        ' Emptying the file first makes the appending writer below replace its
                        ' contents instead of adding to them.
                        System.IO.File.WriteAllText(curfilepath, String.Empty)
                    End If

                    'Open qcbs file and write all lines from currentfile
                    Using file As System.IO.StreamWriter = New System.IO.StreamWriter(curfilepath, True)

                        For Each line As String In currentfile
                            If line = "" Then
                            Else
                                Dim result() As String

                                result = line.Split(New String() {"####"}, 2, StringSplitOptions.None)
                                ReDim Preserve result(1)

                                ' Pieces are trimmed and joined again with "####", so entries are
                                ' written in one form whatever spacing the backup had. A line
                                ' without "####" is written with an empty text.
                                file.WriteLine(Trim(result(0)) + "####" + Trim(result(1)))
                            End If

                            rowcount = rowcount + 1
                        Next

                    End Using
                    filecount = filecount + 1
                Next

                'reload QuickClipBoard DiGrids after restore
                Main.LoadQCBS(Main.newPath1, Main.DataGridView1)
                Main.LoadQCBS(Main.newPath2, Main.DataGridView2)
                Main.LoadQCBS(Main.newPath3, Main.DataGridView3)

            Case MsgBoxResult.No
                Tools.Log("Delete cancled")
        End Select
    End Sub
End Class
