' Builds an md5 listing for a folder by running md5deep, and manages the grid of folders for the
' wav run. Folders come from drag-and-drop or folder dialogs and are queued in wav_dgv_drop_table,
' which uses indexes 1 to last_wav_dgv_drop_table, with slot 0 left unused. wav_timer_dgv then
' consumes that queue on its next tick, adds a row for each existing directory, and sorts and
' de-duplicates the grid. wav_folders calls wav_initial_cncl, runs wav_folder for each chosen row,
' reads err_list_wav afterwards to mark failed rows, and finishes with wav_clear_cancel.
Option Explicit On

Imports System.IO
Imports System.Security.AccessControl
Imports System.ComponentModel
Imports System.Media

Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The output path is derived from the folder itself. For example, "D:\music\show.flac16"
    ''' becomes "D:\music\show.flac16\", then has "show.flac16" appended, loses its extension and
    ''' ends as "D:\music\show.flac16\show.md5", assuming the read-only check keeps the folder. The
    ''' md5deep output goes into spec_md5 in every mode that succeeds, but the .md5 file is written
    ''' only when mode is "md5". rpt is passed ByRef and gains a header and one result line.
    ''' </summary>
    Public Sub gen_file_md5(ByRef rpt As String, ByVal fld_to_use As String, ByVal mode As String)
        Dim sOutput As String = ""
        Dim sError As String = ""
        Dim w1 As StreamWriter
        Dim err_msg_gen As String = ""
        Dim fn1 As String
        ' The backslash is added only when missing, so appending the file name below always yields
        ' a path separator.
        If right_old(fld_to_use, 1) = "\" Then
            fn1 = fld_to_use
        Else
            fn1 = fld_to_use & "\"
        End If

        ' The return value of check_output_folder_for_read_only becomes the folder, so the .md5
        ' file is written wherever that call points rather than always into fld_to_use.
        fn1 = check_output_folder_for_read_only(fn1)
        fn1 = fn1 & get_just_filename(fld_to_use)
        fn1 = strip_extension(fn1)
        fn1 = fn1 & ".md5"

        add_header_to_rpt(rpt, "md5 file gen")
        Application.DoEvents()

        gen_md5_cnt = gen_md5_cnt + 1
        gen_curr_folder.Text = fld_to_use
        ' The label text doubles as the prefix of the report lines below, so changing it changes
        ' the report.
        gen_curr_file.Text = "md5deep"
        Application.DoEvents()

        Try
            Dim AProcess As New System.Diagnostics.Process
            AProcess.StartInfo.CreateNoWindow = True
            AProcess.StartInfo.RedirectStandardInput = True
            AProcess.StartInfo.UseShellExecute = False
            AProcess.StartInfo.RedirectStandardOutput = True
            AProcess.StartInfo.RedirectStandardError = True
            ' md5deep.exe must sit in work_folder. Because the working directory is the target
            ' folder, the *.* argument is resolved against that folder.
            AProcess.StartInfo.FileName = work_folder & "\md5deep.exe"
            AProcess.StartInfo.WorkingDirectory = fld_to_use
            AProcess.StartInfo.Arguments = "-rl -k *.*"

            AProcess.Start()
            ' stderr is read alongside stdout, so a long error listing can't fill its pipe and
            ' stop md5deep before stdout ends.
            Dim sErrorRead = AProcess.StandardError.ReadToEndAsync()
            ' stdout is read to its end before waiting, so WaitForExit cannot hang on a full
            ' stdout pipe.
            sOutput = AProcess.StandardOutput.ReadToEnd()
            sError = sErrorRead.Result

            AProcess.WaitForExit()
            AProcess.Close()

            ' Any stderr text at all counts as failure, even when stdout has content. In that case
            ' spec_md5 is left unchanged and no "ok" line is added.
            If sError > "" Then
                ' CR and LF are each replaced with " - " so the error stays on one report line.
                ' For example, "a" CR LF "b" becomes "a -  - b".
                rpt = rpt & gen_curr_file.Text & " - " & Replace(Replace(sError, Chr(13), " - "), Chr(10), " - ") & vbNewLine
                gen_md5_err_cnt = gen_md5_err_cnt + 1
                ' Exit Try skips the rest of the block and goes to the DoEvents after it.
                Exit Try
            End If

            spec_md5 = sOutput
            If mode = "md5" Then
                Try
                    ' create_output_file is expected to open w1. When it reports an error through
                    ' err_msg_gen, nothing is written.
                    create_output_file(w1, fn1, err_msg_gen)
                    If err_msg_gen > "" Then
                        set_error_gen("error: " & err_msg_gen)
                        ' This Exit Try leaves only the inner block, so the "ok" report line below
                        ' is still added.
                        Exit Try
                    End If
                    w1.Write(sOutput)
                    w1.Close()

                Catch ex As Exception
                    ' Failures while writing the file count in gen_spec_err_cnt, not in
                    ' gen_md5_err_cnt.
                    gen_spec_err_cnt = gen_spec_err_cnt + 1
                    set_error_gen("error: " & ex.Message)
                End Try
            End If

            rpt = rpt & gen_curr_file.Text & " - ok" & vbNewLine
        Catch ex As Exception
            gen_md5_err_cnt = gen_md5_err_cnt + 1
            set_error_gen("error: " & ex.Message)
        End Try

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Only the extensions listed here are removed, and get_file_extension is expected to return
    ''' the extension without its dot. For example, "show.flac16" gives x1 "flac16", and Mid keeps
    ''' 11 - 6 - 1 = 4 characters, leaving "show". Names with any other extension, such as ".wav",
    ''' come back unchanged.
    ''' </summary>
    Public Function strip_extension(ByVal fn As String) As String
        Dim x1 As String
        Dim r1 As String

        x1 = get_file_extension(fn)
        Select Case x1
            Case "flac", "flacf", "flac16", "flac24", "flac1644", "flac1648", "flac2448", "flac2496", "shn", "shnf", "wavf"
                r1 = Mid(fn, 1, Len(fn) - Len(x1) - 1)
            Case Else
                r1 = fn
        End Select

        strip_extension = r1

    End Function

    ''' <summary>
    ''' When several items are dropped, each one overwrites the text in turn, so the last item wins.
    ''' </summary>
    Private Sub gen_output_folder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gen_output_folder.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            Dim MyFiles() As String
            MyFiles = e.Data.GetData(DataFormats.FileDrop, True)
            For Each MyFile As String In MyFiles
                gen_output_folder.Text = MyFile
            Next
        End If
    End Sub

    Private Sub gen_output_folder_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gen_output_folder.DragOver
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Splits s on tab characters and adds each piece as an item. Every tab ends an item, so "a"
    ''' TAB TAB "b" gives "a", "", "b". A trailing tab adds no empty item, so "a" TAB gives only
    ''' "a".
    ''' </summary>
    Public Sub load_combobox(ByVal s As String, ByRef lb As ComboBox)
        Dim cnt As Integer = 0
        Dim lstring As String = ""

        lb.Items.Clear()
        For cnt = 1 To Len(s)
            Select Case Mid(s, cnt, 1)
                Case Chr(9)
                    lb.Items.Add(lstring)
                    lstring = ""
                Case Else
                    lstring = lstring & Mid(s, cnt, 1)
            End Select
        Next
        If lstring > "" Then
            lb.Items.Add(lstring)
        End If
    End Sub

    ''' <summary>
    ''' Returns a seven-line banner: three rule lines, a title line naming typ and fn1, and three
    ''' more rule lines, each ending in a newline.
    ''' </summary>
    Public Function gen_spec_header_add(ByVal fn1 As String, ByVal typ As String) As String
        gen_spec_header_add = "===================" & vbNewLine & _
            "===================" & vbNewLine & _
            "===================" & vbNewLine & _
            "=== " & typ & " for: " & fn1 & vbNewLine & _
            "===================" & vbNewLine & _
            "===================" & vbNewLine & _
            "===================" & vbNewLine
    End Function

    ''' <summary>
    ''' Clicks on the header row (RowIndex -1) and on columns 0 to 3 do nothing. A click on any
    ''' later column reopens view_output for that row. It is closed first when visible, so it loads
    ''' the new row's folder from column 1 and its message.
    ''' </summary>
    Private Sub wav_DataGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles wav_DataGridView.CellClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Select Case e.ColumnIndex
            Case 0, 1, 2, 3
            Case Is > 3
                If view_output.Visible Then
                    view_output.Close()
                End If
                view_output.save_row = e.RowIndex
                view_output.save_grid_foldername = wav_DataGridView.Rows(e.RowIndex).Cells(1).Value
                view_output.save_grid_msg = wav_DataGridView.Rows(e.RowIndex).Cells("wav_dgv_msg").Value
                view_output.Show()
        End Select

    End Sub

    ''' <summary>
    ''' ReDim to MyFiles.Count gives Count + 1 slots, so the files fill indexes 1 to Count. The
    ''' timer handles them after the drop event returns.
    ''' </summary>
    Private Sub wav_DataGridView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles wav_DataGridView.DragDrop
        Dim MyFiles() As String
        last_wav_dgv_drop_table = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            MyFiles = e.Data.GetData(DataFormats.FileDrop, True)
            ReDim wav_dgv_drop_table(MyFiles.Count)
            For Each MyFile As String In MyFiles
                last_wav_dgv_drop_table = last_wav_dgv_drop_table + 1
                wav_dgv_drop_table(last_wav_dgv_drop_table) = MyFile
            Next
            wav_timer_dgv.Enabled = True
        End If
    End Sub

    Private Sub wav_DataGridView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles wav_DataGridView.DragOver
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The timer is disabled first, so each enable produces exactly one pass over the queue.
    ''' Dropped files and missing paths are ignored, and only directories become rows.
    ''' </summary>
    Private Sub wav_timer_dgv_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_timer_dgv.Tick
        wav_timer_dgv.Enabled = False
        Dim dir_path As String = ""
        Dim fld As String = ""
        Dim cnt As Long = 0
        Dim space_bar As Long = 0
        Dim err_msg As String = ""
        Dim i As Integer
        For i = 1 To last_wav_dgv_drop_table
            dir_path = wav_dgv_drop_table(i)
            If IO.Directory.Exists(dir_path) Then
                Select Case get_just_filename(dir_path)
                    Case "System Volume Information", "$RECYCLE.BIN"
                    Case Else
                        wav_row_add(dir_path, "")
                        cnt = cnt + 1
                End Select
            End If
        Next

        ' Sorting and de-duplication run only when at least one row was added.
        If cnt > 0 Then
            sort_wav_dgv_remove_dups()
        End If
        If err_msg > "" Then
            MsgBox(err_msg)
        End If

        ' The queue is emptied so the next drop or dialog starts from index 1.
        ReDim wav_dgv_drop_table(0)
        last_wav_dgv_drop_table = 0
    End Sub

    ''' <summary>
    ''' After sorting, a row is removed when its wav_dgv_from equals the row above it. The index
    ''' stays put after a removal, so a run of three equal rows shrinks to one.
    ''' </summary>
    Public Sub sort_wav_dgv_remove_dups()
        If wav_dgv_sort_just_folder_name = True Then
            wav_DataGridView.Sort(wav_dgv_just_folder_name, System.ComponentModel.ListSortDirection.Ascending)
        Else
            wav_DataGridView.Sort(wav_dgv_from, System.ComponentModel.ListSortDirection.Ascending)
        End If
        Dim i As Long = 1
        Do While i <= wav_DataGridView.RowCount - 1
            If wav_DataGridView.Rows(i).Cells("wav_dgv_from").Value = wav_DataGridView.Rows(i - 1).Cells("wav_dgv_from").Value Then
                wav_DataGridView.Rows.RemoveAt(i)
            Else
                i = i + 1
            End If
        Loop
    End Sub

    ''' <summary>
    ''' The flags start from the checkbox defaults. A Boolean converted to Integer gives -1 for
    ''' checked and 0 for unchecked. Unless wav_auto_off is checked, the name-based rules below can
    ''' only switch flags on, never off.
    ''' </summary>
    Public Sub wav_row_add(ByVal from As String, ByVal dest As String)
        Dim wav_dest_auto As Integer = 0
        Dim wav_dgf_auto As Integer = 0
        wav_dest_auto = wav_set_spec.Checked
        wav_dgf_auto = wav_set_dgf.Checked

        If wav_auto_off.Checked = False Then
            If lb_mode = -1 Then
                ' In lb_mode -1, a folder name starting with "bd" turns both flags on.
                If Mid(get_just_filename(from), 1, 2) = "bd" Then
                    wav_dest_auto = -1
                    wav_dgf_auto = -1
                End If
            End If
            If prefix_autodigiflawfinder(get_just_filename(from)) = -1 Then
                wav_dgf_auto = -1
            End If
            If prefix_autodocument(get_just_filename(from)) = -1 Then
                wav_dest_auto = -1
            End If
        End If

        ' Columns are the selection flag (-1, selected), the source path, the two flags, three
        ' empty cells and the bare folder name.
        wav_DataGridView.Rows.Add(-1, from, wav_dest_auto, wav_dgf_auto, "", "", "", get_just_filename(from))
    End Sub

    Private Sub wav_clear_all_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wav_clear_all.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        wav_DataGridView.Rows.Clear()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Each pass either removes a checked row or moves past an unchecked one, so the loop runs
    ''' exactly once per original row and the progress bar ends at its Maximum.
    ''' </summary>
    Private Sub wav_clear_sel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wav_clear_sel.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        wav_ProgressBar.Minimum = 0
        wav_ProgressBar.Value = 0
        wav_ProgressBar.Maximum = wav_DataGridView.Rows.Count

        Dim i As Long = 0
        Do While i <= wav_DataGridView.RowCount - 1
            If wav_DataGridView.Rows(i).Cells(0).Value = True Then
                wav_DataGridView.Rows.RemoveAt(i)
            Else
                i = i + 1
            End If
            wav_ProgressBar.Value = wav_ProgressBar.Value + 1
        Loop
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub wav_cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wav_cancel.Click
        wav_cancel.Text = "canceling"
        ' Only the button's caption and enabled state record the cancel. Answering No restores the
        ' "Cancel" caption.
        If MsgBox("confirm cancel", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            wav_cancel.Text = "Canceled"
            wav_cancel.Enabled = False
            Exit Sub
        End If

        wav_cancel.Text = "Cancel"
    End Sub

    ''' <summary>
    ''' Called before a run. It enables Cancel and locks the option group. wav_clear_cancel undoes
    ''' both afterwards.
    ''' </summary>
    Public Sub wav_initial_cncl()
        wav_cancel.Text = "Cancel"
        wav_cancel.Enabled = True
        wav_GroupBox.Enabled = False
        wav_curr_folder.Text = ""
        wav_curr_file.Text = ""
        Application.DoEvents()
    End Sub
    Public Sub wav_clear_cancel()
        wav_cancel.Text = "Cancel"
        wav_cancel.Enabled = False
        wav_GroupBox.Enabled = True
        wav_curr_folder.Text = "folder"
        wav_curr_file.Text = "file"
        Application.DoEvents()
    End Sub

    Private Sub wav_get_folder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wav_get_folder.Click
        Dim w As System.Windows.Forms.FolderBrowserDialog = New FolderBrowserDialog
        Dim s As String = ""
        ' The dialog starts at the selected setup folder, or the first one when none is selected,
        ' or the Desktop when the list is empty or the selected entry is blank.
        If setup_ListBox1.SelectedIndex = -1 Then
            If setup_ListBox1.Items.Count = 0 Then
                w.RootFolder = Environment.SpecialFolder.Desktop

            Else
                w.SelectedPath = setup_ListBox1.Items(0).ToString
            End If
        Else
            If setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString = "" Then
                w.RootFolder = Environment.SpecialFolder.Desktop

            Else
                w.SelectedPath = setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString
            End If
        End If
        If w.ShowDialog = Windows.Forms.DialogResult.OK Then
            s = w.SelectedPath
            last_wav_dgv_drop_table = 0
            ' Slot 1 holds the single chosen folder, and the timer then handles it like a drop.
            ReDim wav_dgv_drop_table(last_wav_dgv_drop_table + 1)
            last_wav_dgv_drop_table = last_wav_dgv_drop_table + 1
            wav_dgv_drop_table(last_wav_dgv_drop_table) = s
            wav_timer_dgv.Enabled = True
        End If
    End Sub

    Private Sub wav_get_output_folder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wav_get_output_folder.Click
        Dim w As System.Windows.Forms.FolderBrowserDialog = New FolderBrowserDialog
        Dim s As String = ""
        If setup_ListBox1.SelectedIndex = -1 Then
            If setup_ListBox1.Items.Count = 0 Then
                w.RootFolder = Environment.SpecialFolder.Desktop
            Else
                w.SelectedPath = setup_ListBox1.Items(0).ToString
            End If
        Else
            If setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString = "" Then
                w.RootFolder = Environment.SpecialFolder.Desktop
            Else
                w.SelectedPath = setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString
            End If
        End If
        If w.ShowDialog = Windows.Forms.DialogResult.OK Then
            wav_output_folder.Text = w.SelectedPath
        End If
    End Sub

    Private Sub gen_get_output_folder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gen_get_output_folder.Click
        Dim w As System.Windows.Forms.FolderBrowserDialog = New FolderBrowserDialog
        Dim s As String = ""
        If setup_ListBox1.SelectedIndex = -1 Then
            If setup_ListBox1.Items.Count = 0 Then
                w.RootFolder = Environment.SpecialFolder.Desktop
            Else
                w.SelectedPath = setup_ListBox1.Items(0).ToString
            End If
        Else
            If setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString = "" Then
                w.RootFolder = Environment.SpecialFolder.Desktop
            Else
                w.SelectedPath = setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString
            End If
        End If
        If w.ShowDialog = Windows.Forms.DialogResult.OK Then
            gen_output_folder.Text = w.SelectedPath
        End If
    End Sub

    Private Sub wav_get_subfolders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wav_get_subfolders.Click
        Dim w As System.Windows.Forms.FolderBrowserDialog = New FolderBrowserDialog
        Dim msg As String = ""
        Dim wav_cnt As Integer = 0
        Dim i As Integer = 0
        Dim a As Integer = setup_ListBox1.Items.Count
        Dim s As String = ""
        If setup_ListBox1.SelectedIndex = -1 Then
            If setup_ListBox1.Items.Count = 0 Then
                w.RootFolder = Environment.SpecialFolder.Desktop
            Else
                w.SelectedPath = setup_ListBox1.Items(0).ToString
            End If
        Else
            If setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString = "" Then
                w.RootFolder = Environment.SpecialFolder.Desktop
            Else
                w.SelectedPath = setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString
            End If
        End If

        If w.ShowDialog = Windows.Forms.DialogResult.OK Then
            s = w.SelectedPath
            last_wav_dgv_drop_table = 0
            ' Only the immediate subfolders are queued, each as its own row.
            ' An error while listing keeps the entries gathered so far, and they are still queued
            ' when at least one was found.
            Try
                ReDim wav_dgv_drop_table(My.Computer.FileSystem.GetDirectories(s).Count)
                For Each foundFileAllDirectories As String In My.Computer.FileSystem.GetDirectories(s)
                    last_wav_dgv_drop_table = last_wav_dgv_drop_table + 1
                    wav_dgv_drop_table(last_wav_dgv_drop_table) = foundFileAllDirectories
                Next
            Catch ex As System.Exception
            End Try
        End If
        If last_wav_dgv_drop_table > 0 Then
            wav_timer_dgv.Enabled = True
        End If
    End Sub

    Private Sub wav_execute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wav_execute.Click
        wav_folders(0)
    End Sub

    Private Sub wav_execute_sel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles wav_execute_sel.Click
        wav_folders(-1)
    End Sub

    ''' <summary>
    ''' sel 0 processes every row, sel -1 only rows whose column 0 is checked, and sel 1 only the
    ''' row of the current cell. A row is marked as failed when err_list_wav is non-empty after
    ''' wav_folder returns. Its message cell then gets the error text and grid_msg, and its source
    ''' cell turns PeachPuff. Otherwise the colour is cleared.
    ''' </summary>
    Public Sub wav_folders(ByVal sel As Integer)
        Dim i As Integer
        Dim msg As String
        Dim grid_msg As String = ""
        Dim s1 As Integer = 0
        Dim start_time As DateTime

        start_time = Now

        wav_row_err_cnt = 0
        wav_tot_err_cnt = 0
        wav_cnt = 0
        wav_dgf_cnt_from = 0
        wav_dgf_cnt_to = 0
        If wav_DataGridView.Rows.Count = 0 Then
            MsgBox("need to add folders to waverate from to the grid")
            Exit Sub
        End If
        If FileIO.FileSystem.DirectoryExists(wav_output_folder.Text) = False Then
            MsgBox("folder to output flac into does not exist")
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        wav_ProgressBar.Minimum = 0
        wav_ProgressBar.Value = 0
        wav_ProgressBar.Maximum = wav_DataGridView.Rows.Count
        wav_initial_cncl()
        If sel = 1 Then
            wav_ProgressBar.Maximum = 1
            ' CurrentCell must be set for single-row mode.
            s1 = wav_DataGridView.CurrentCell.RowIndex
            wav_folder(s1, grid_msg)
            If err_list_wav > "" Then
                wav_row_err_cnt = wav_row_err_cnt + 1
                wav_DataGridView.Rows(s1).Cells("wav_dgv_msg").Value = err_list_wav & Chr(13) & Chr(10) & grid_msg
                wav_DataGridView.Rows(s1).Cells("wav_dgv_from").Style.BackColor = Color.PeachPuff
                wav_tot_err_cnt = wav_tot_err_cnt + 1
            Else
                wav_DataGridView.Rows(s1).Cells("wav_dgv_from").Style.BackColor = Color.Empty
            End If
        Else
            For s1 = 0 To wav_DataGridView.Rows.Count - 1
                ' The bar shows the row about to be processed, so it lags by one until it is set
                ' to Maximum after the loop.
                wav_ProgressBar.Value = s1
                Application.DoEvents()
                If sel = 0 Or (sel = -1 And wav_DataGridView.Rows(s1).Cells(0).Value = True) Then
                    wav_folder(s1, grid_msg)
                    If err_list_wav > "" Then
                        wav_row_err_cnt = wav_row_err_cnt + 1
                        wav_DataGridView.Rows(s1).Cells("wav_dgv_msg").Value = err_list_wav & Chr(13) & Chr(10) & grid_msg
                        wav_DataGridView.Rows(s1).Cells("wav_dgv_from").Style.BackColor = Color.PeachPuff
                        wav_tot_err_cnt = wav_tot_err_cnt + 1
                    Else
                        wav_DataGridView.Rows(s1).Cells("wav_dgv_from").Style.BackColor = Color.Empty
                    End If
                End If
            Next
        End If
        Application.DoEvents()

        msg = "Folders Processed: " & Format(wav_cnt, "0") & vbNewLine
        If wav_row_err_cnt > 0 Then
            msg = msg & "Folders with error: " & Format(wav_row_err_cnt, "0") & vbNewLine
        End If
        ' Elapsed minutes use one decimal place; for example, 90 seconds shows as "1.5".
        msg = msg & "Completion time(minutes): " & Format(Now.Subtract(start_time).TotalMinutes, "0.0")

        wav_ProgressBar.Value = wav_ProgressBar.Maximum
        ' The offer to clear the grid appears only for error-free multi-row runs. Single-row runs
        ' and runs with errors just show the summary.
        If wav_tot_err_cnt = 0 And sel <> 1 Then
            msg = msg & vbNewLine & "do you want to clear the grid?"
            If MsgBox(msg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                wav_DataGridView.Rows.Clear()
            End If
        Else
            MsgBox(msg)
        End If
        Me.BringToFront()
        folder_tab_window.BringToFront()

        wav_clear_cancel()
        wav_ProgressBar.Value = 0
        ' When wav_clear_after is checked, the options return to their setup defaults. A
        ' CheckState of Checked or Indeterminate converts to True, and Unchecked converts to
        ' False.
        If wav_clear_after.Checked = True Then
            wav_clear_after.Checked = False
            wav_auto_off.Checked = False
            wav_set_dgf.Checked = setup_wav_set_dgf.CheckState
            wav_set_spec.Checked = setup_wav_set_spec.CheckState
            wav_set_thru_errors.Checked = setup_wav_set_thru_errors.CheckState
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
