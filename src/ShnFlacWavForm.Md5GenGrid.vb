' Collects source folders into a grid and runs a generation step over them, with MD5 helpers for
' whole files and select-all helpers for the test grid. Paths arrive from a folder picker (one
' folder or its direct subfolders) or from a drag-drop, and are first staged in gen_dgv_drop_table
' from slot 1 upward. A one-shot timer then turns the staged directories into grid rows, sorts
' them and drops duplicate paths. gen_folders walks the rows, calls gen_folder on each, colours
' and annotates failed rows, and reports totals. Cancel state lives only in a button's caption,
' and the caption "Canceled" stops the select-all loops.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hands the path to Process.Start so the shell opens it; any exception becomes a message box
    ''' naming the folder and the error instead of propagating to the caller.
    ''' </summary>
    Public Sub open_volume(ByVal fld As String)
        ' opens a window with the content of the given folder
        Try
            Process.Start(fld)
        Catch ex As Exception
            MsgBox("error opening folder: " & fld & vbCrLf & ex.Message)
        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' Ticks column 0 on every row of the test grid. The loop stops as soon as the test cancel
    ''' button reads exactly "Canceled", and DoEvents on each row lets that click be handled while
    ''' the loop is still running.
    ''' </summary>
    Private Sub SetAllSelColumnSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAllSelColumnSelectedToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor

        For row As Integer = 0 To test_DataGridView.RowCount - 1
            If test_cancel.Text = "Canceled" Then Exit For
            test_DataGridView.Rows(row).Cells(0).Value = True
            Application.DoEvents()
        Next

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Mirror of the select-all handler: clears column 0 row by row and uses the same caption check
    ''' and DoEvents to allow an early stop.
    ''' </summary>
    Private Sub SetAllSelColumnUnSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAllSelColumnUnSelectedToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor

        For row As Integer = 0 To test_DataGridView.RowCount - 1
            If test_cancel.Text = "Canceled" Then Exit For
            test_DataGridView.Rows(row).Cells(0).Value = False
            Application.DoEvents()
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Gives -1 when ff ends with mc_suffix and 0 otherwise. Checking the length first means
    ''' right_old is never asked for more characters than ff holds.
    ''' </summary>
    Public Function is_mcs_gen_file(ByVal ff As String) As Long
        is_mcs_gen_file = False
        ' The result is a Long, so True is stored as -1 and False as 0.
        If Len(ff) >= Len(mc_suffix) Then
            If right_old(ff, Len(mc_suffix)) = mc_suffix Then is_mcs_gen_file = True
        End If

        Exit Function

    End Function

    ''' <summary>
    ''' Returns the lowercase hex MD5 of the whole file, or "" with err_msg filled in. A missing
    ''' path gives "file not found", and any read or hash failure gives the exception text. Callers
    ''' must test err_msg or the empty result. The whole file is loaded into memory at once, so
    ''' memory use grows with file size.
    ''' </summary>
    Public Function md5_calc(ByVal fn As String, ByRef err_msg As String) As String
        Dim hash As String

        ' Open file for reading: ----------------------------
        Dim b As Byte()

        err_msg = ""

        If Not My.Computer.FileSystem.FileExists(fn) Then
            md5_calc = ""
            err_msg = "file not found"
            Exit Function
        End If

        Try
            b = File.ReadAllBytes(fn)
            Application.DoEvents()

            ' Leaving with Exit Function inside the Using block still disposes the MD5 object.
            Using md5Object As MD5 = MD5.Create()
                hash = GetMd5Hash(md5Object, b)
                md5_calc = hash
                Exit Function
            End Using

        Catch ex As Exception
            err_msg = ex.Message
            md5_calc = ""
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' The caller creates and disposes md5Hash. Each digest byte becomes two lowercase hex digits,
    ''' so byte 10 gives "0a", and a 16-byte MD5 gives 32 characters.
    ''' </summary>
    Public Shared Function GetMd5Hash(ByVal md5Hash As MD5, ByVal b As Byte()) As String
        ' ref: https://docs.microsoft.com/en-us/dotnet/visual-basic/developing-apps/programming/computer-resources/how-to-compute-hash-values-in-visual-basic
        Dim data As Byte()

        ' Compute the hash of the byte array. 
        data = md5Hash.ComputeHash(b)
        Application.DoEvents()

        ' Create a new Stringbuilder to collect the bytes 
        ' And create a string. 
        Dim sBuilder As New StringBuilder()

        ' Loop through each byte of the hashed data 
        ' And format each one as a hexadecimal string. 
        Dim i As Integer
        For i = 0 To data.Length - 1
            sBuilder.Append(data(i).ToString("x2"))
        Next i

        ' Return the hexadecimal string. 
        Return sBuilder.ToString()

    End Function

    ''' <summary>
    ''' Records the chosen tab page and points curr_grid at a DataGridView found among its direct
    ''' child controls. If there are several, the last one wins; if there is none, curr_grid keeps
    ''' its previous grid.
    ''' </summary>
    Private Sub MainTab_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles MainTab.Selected
        Dim i As Integer
        curr_tabpage = MainTab.TabPages(e.TabPageIndex)
        For i = 0 To curr_tabpage.Controls.Count - 1
            If curr_tabpage.Controls(i).GetType().Name = "DataGridView" Then
                curr_grid = curr_tabpage.Controls(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes every row without asking and without touching the progress bar.
    ''' </summary>
    Private Sub gen_clear_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_clear_all.Click
        Me.Cursor = Cursors.WaitCursor
        gen_DataGridView.Rows.Clear()
        Me.Cursor = Cursors.Default

        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes the checked rows. The index moves on only when a row is kept, because RemoveAt
    ''' shifts the next row into the same index. Each pass either removes or advances, so the
    ''' progress bar reaches exactly the starting count. For example, checked, unchecked, checked
    ''' takes three passes.
    ''' </summary>
    Private Sub gen_clear_sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_clear_sel.Click
        Dim row_ind As Long
        Me.Cursor = Cursors.WaitCursor

        gen_ProgressBar.Minimum = 0
        gen_ProgressBar.Value = 0
        gen_ProgressBar.Maximum = gen_DataGridView.Rows.Count

        row_ind = 0
        While row_ind <= gen_DataGridView.RowCount - 1
            If gen_DataGridView.Rows(row_ind).Cells(0).Value = True Then
                gen_DataGridView.Rows.RemoveAt(row_ind)
            Else
                row_ind = row_ind + 1
            End If
            gen_ProgressBar.Value = gen_ProgressBar.Value + 1
        End While


        Me.Cursor = Cursors.Default
        Exit Sub

    End Sub

    ''' <summary>
    ''' The caption itself is the cancel flag. It reads "canceling" while the dialog is open. Yes
    ''' leaves "Canceled" and disables the button so it cannot be clicked again. No puts back
    ''' "Cancel".
    ''' </summary>
    Private Sub gen_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_cancel.Click
        gen_cancel.Text = "canceling"
        If MsgBox("confirm cancel", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            gen_cancel.Text = "Canceled"
            gen_cancel.Enabled = False
        Else
            gen_cancel.Text = "Cancel"
        End If

    End Sub

    ''' <summary>
    ''' Readies the form for a run: cancel becomes clickable, the group box is locked so settings
    ''' cannot change mid-run, and the progress labels are blanked. gen_clear_cancel undoes all of
    ''' this and must follow each run.
    ''' </summary>
    Public Sub gen_initial_cncl()
        gen_cancel.Text = "Cancel"
        gen_cancel.Enabled = True  'users clicks on it and we set to false later that this has stopped the update
        gen_GroupBox.Enabled = False
        gen_curr_folder.Text = ""
        gen_curr_file.Text = ""
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Reverses gen_initial_cncl, restoring the placeholder captions "folder" and "file"; DoEvents
    ''' repaints them at once.
    ''' </summary>
    Public Sub gen_clear_cancel()
        gen_cancel.Text = "Cancel"
        gen_cancel.Enabled = False
        gen_GroupBox.Enabled = True
        gen_curr_folder.Text = "folder"
        gen_curr_file.Text = "file"
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' The picker starts at the list's selected entry. With nothing selected it uses the first
    ''' entry, or the Desktop when the list is empty; an empty selected entry also gives the
    ''' Desktop. On OK exactly one path is staged and the timer adds it to the grid.
    ''' </summary>
    Private Sub gen_get_folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_get_folder.Click
        Dim fd As FolderBrowserDialog = New FolderBrowserDialog()
        Dim targ As String
        targ = ""
        '  fd.SelectedPath = previous target folder that user chose 
        If setup_ListBox1.SelectedIndex = -1 Then  '#default targ
            If setup_ListBox1.Items.Count = 0 Then
                fd.RootFolder = Environment.SpecialFolder.Desktop
            Else
                fd.SelectedPath = setup_ListBox1.Items(0).ToString
            End If
        ElseIf setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString = "" Then
            fd.RootFolder = Environment.SpecialFolder.Desktop
        Else
            fd.SelectedPath = setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString
        End If


        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            targ = fd.SelectedPath
            last_gen_dgv_drop_table = 0
            ' ReDim (1) creates slots 0 and 1; slot 0 is never used because staging starts at 1.
            ReDim gen_dgv_drop_table(1)  'starts w/row 1
            ' add a row for this folder  #like drop
            last_gen_dgv_drop_table = last_gen_dgv_drop_table + 1
            gen_dgv_drop_table(last_gen_dgv_drop_table) = targ
            gen_timer_dgv.Enabled = True
        End If

        Exit Sub

    End Sub
    ''' <summary>
    ''' dest is not used. Each row holds -1 in column 0, the path, and three empty cells.
    ''' </summary>
    Public Sub gen_row_add(ByVal from As String, ByVal dest As String)

        ' Add -1 because when sorting, desending, the -1s appear at the end so can be removed easily
        gen_DataGridView.Rows.Add(-1, from, "", "", "")

    End Sub

    ''' <summary>
    ''' Same starting-folder rules as the single-folder picker, but it stages each direct subfolder
    ''' of the chosen folder instead of the folder itself.
    ''' </summary>
    Private Sub gen_get_subfolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_get_subfolders.Click
        Dim fd As FolderBrowserDialog = New FolderBrowserDialog()
        Dim targ As String
        targ = ""
        Dim subfld As String

        Dim ind As Integer
        Dim cnt As Integer
        cnt = 0
        ind = 0

        Dim lb_count As Integer
        lb_count = setup_ListBox1.Items.Count

        Dim val As String

        val = ""
        '  fd.SelectedPath = previous target folder that user chose

        If setup_ListBox1.SelectedIndex = -1 Then  '#default targ
            If setup_ListBox1.Items.Count = 0 Then
                fd.RootFolder = Environment.SpecialFolder.Desktop
            Else
                fd.SelectedPath = setup_ListBox1.Items(0).ToString
            End If
        ElseIf setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString = "" Then
            fd.RootFolder = Environment.SpecialFolder.Desktop
        Else
            fd.SelectedPath = setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString
        End If


        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            targ = fd.SelectedPath

            last_gen_dgv_drop_table = 0
            Try
                ' Sized to the subfolder count because slot 0 stays unused. Any exception, such as
                ' a denied directory listing, is swallowed and keeps whatever was staged before
                ' it.
                ReDim gen_dgv_drop_table(My.Computer.FileSystem.GetDirectories(targ).Count) 'starts w/row 1
                For Each subfld In My.Computer.FileSystem.GetDirectories(targ)
                    ' add a row for this folder  #like drop
                    last_gen_dgv_drop_table = last_gen_dgv_drop_table + 1
                    gen_dgv_drop_table(last_gen_dgv_drop_table) = subfld

                Next
            Catch ex As Exception

            End Try
        End If

        ' The timer starts only when at least one path was staged, so an empty folder adds
        ' nothing.
        If last_gen_dgv_drop_table > 0 Then gen_timer_dgv.Enabled = True
        ' after folders post on dgv this will cause the checks to be done

        Exit Sub

    End Sub

    ''' <summary>
    ''' Disabling itself first makes each staging run once. Only staged paths that are existing
    ''' directories become rows. Files, missing paths, and folders named "System Volume Information"
    ''' or "$RECYCLE.BIN" are skipped silently. The table is then shrunk and its count reset, so the
    ''' next staging starts clean.
    ''' </summary>
    Private Sub gen_timer_dgv_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_timer_dgv.Tick
        gen_timer_dgv.Enabled = False
        Dim just_nm As String
        Dim fn As String
        Dim fnd_cnt As Long

        Dim i As Integer
        Dim cnt_audio_files As Long
        Dim val As String
        Dim val_fn As String

        fn = ""
        val = ""

        fnd_cnt = 0
        cnt_audio_files = 0

        val_fn = ""

        If 1 = 1 Then  ' this is dgv                      
            For i = 1 To last_gen_dgv_drop_table
                fn = gen_dgv_drop_table(i)
                If Directory.Exists(fn) Then
                    just_nm = get_just_filename(fn)
                    If just_nm <> "System Volume Information" Then
                        If just_nm = "$RECYCLE.BIN" Then
                            Continue For
                        End If

                        gen_row_add(fn, "")
                        fnd_cnt += 1

                    End If
                End If

            Next
        End If

        ' Dedupe runs only when something was added, and it also removes repeats between new rows
        ' and rows already in the grid.
        If fnd_cnt > 0 Then
            sort_gen_dgv_remove_dups()
        End If

        If val > "" Then
            MsgBox(val)
        End If

        ReDim gen_dgv_drop_table(0)
        last_gen_dgv_drop_table = 0

        Exit Sub

    End Sub

    ''' <summary>
    ''' Sorting by the path column places identical paths next to each other, so comparing each row
    ''' with the one above finds every repeat. After a removal the index stays put. For example, A,
    ''' A, B removes the second A and then stops after B.
    ''' </summary>
    Public Sub sort_gen_dgv_remove_dups()
        Dim ind As Long

        gen_DataGridView.Sort(gen_dgv_from, System.ComponentModel.ListSortDirection.Ascending)

        ind = 1
        While ind <= gen_DataGridView.RowCount - 1
            If gen_DataGridView.Rows(ind).Cells("gen_dgv_from").Value = gen_DataGridView.Rows(ind - 1).Cells("gen_dgv_from").Value Then
                gen_DataGridView.Rows.RemoveAt(ind)
            Else
                ind += 1
            End If
        End While

    End Sub

    ''' <summary>
    ''' Header clicks have RowIndex -1 and are ignored, as are clicks in columns 0 and 1. Any open
    ''' view_output is closed first so it shows the newly clicked row's index, folder and message.
    ''' </summary>
    Private Sub gen_DataGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gen_DataGridView.CellClick
        If e.RowIndex <= -1 Then Exit Sub
        Dim i As Integer
        i = e.ColumnIndex

        Select Case i
            Case Is > 1
                If view_output.Visible Then view_output.Close()
                ' pass row level vars to view_output
                view_output.save_row = e.RowIndex
                view_output.save_grid_foldername = gen_DataGridView.Rows(e.RowIndex).Cells(1).Value
                view_output.save_grid_msg = gen_DataGridView.Rows(e.RowIndex).Cells("gen_dgv_msg").Value
                view_output.Show()

        End Select


        Exit Sub

    End Sub

    ''' <summary>
    ''' Stages every dropped path from slot 1; the timer tick filters out non-directories. Because
    ''' the timer ticks on the UI thread later, the rows are added after this handler returns.
    ''' </summary>
    Private Sub gen_DataGridView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gen_DataGridView.DragDrop
        ' are we dragging and dropping folder to copy
        last_gen_dgv_drop_table = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files As String() = e.Data.GetData(DataFormats.FileDrop, True)
            ReDim gen_dgv_drop_table(files.Count) ' starts w/row 1

            For Each x In files
                last_gen_dgv_drop_table = last_gen_dgv_drop_table + 1
                gen_dgv_drop_table(last_gen_dgv_drop_table) = x
            Next

            gen_timer_dgv.Enabled = True
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Offering Copy only for file-drop data is what lets DragDrop fire for it; any error while
    ''' reading the data is ignored.
    ''' </summary>
    Private Sub gen_DataGridView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gen_DataGridView.DragOver
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If

        Catch

        End Try

        Exit Sub

    End Sub

    ''' <summary>
    ''' False converts to the Integer 0, so gen_folders processes every row.
    ''' </summary>
    Private Sub gen_execute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_execute.Click
        gen_folders(False)
        Exit Sub

    End Sub

    ''' <summary>
    ''' True converts to the Integer -1, which gen_folders reads as checked rows only.
    ''' </summary>
    Private Sub gen_execute_sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_execute_sel.Click
        gen_folders(True)
        Exit Sub

    End Sub

    ''' <summary>
    ''' sel 0 processes every row, -1 only checked rows, and 1 only the current cell's row. The
    ''' output folder must exist only when FLAC output is ticked. After each gen_folder call, a
    ''' non-empty err_list_gen marks that row as failed.
    ''' </summary>
    Public Sub gen_folders(ByVal sel As Integer)
        Dim i As Integer
        Dim out As String

        Dim val As String
        val = ""
        Dim last_tm As Date
        last_tm = Now
        gen_row_err_cnt = 0
        gen_tot_err_cnt = 0
        i = 0
        gen_cnt = 0
        If gen_DataGridView.Rows.Count = 0 Then
            MsgBox("need to add folders to generate from to the grid")
            Exit Sub
        End If

        If Not FileIO.FileSystem.DirectoryExists(gen_output_folder.Text) Then
            If gen_set_flac.Checked = True Then
                MsgBox("folder to output flac into does not exist")
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        gen_ProgressBar.Minimum = 0
        gen_ProgressBar.Value = 0
        gen_ProgressBar.Maximum = gen_DataGridView.Rows.Count

        gen_initial_cncl()  'this sets the cancel button to true

        ' set flac level
        Dim tb As String
        tb = gen_flac_level.Text
        ' The level is compared as text, not as a number: one character from "1" to "8". Anything
        ' else falls back to -6, and the flag keeps a space on each side.
        If (Len(tb) = 1 AndAlso tb >= "1" AndAlso tb <= "8") Then
            ' For example, "5" gives " -5 ", while "10" or an empty box gives " -6 ".
            flac1_gen = " -" & gen_flac_level.Text & " "
        Else
            flac1_gen = " -6 "
        End If

        If sel = 1 Then
            'need to get the selected row; there is only one, user clicked on header when the dgv opened
            ' if a cell is clicked then we need to run that cell
            gen_ProgressBar.Maximum = 1
            ' The single-row run uses the row of the current cell, whichever column was clicked.
            i = gen_DataGridView.CurrentCell.RowIndex
            gen_folder(i, val, 0)

            If err_list_gen > "" Then
                gen_row_err_cnt += 1
                ' The failed row's message cell holds the error list, a line break, then val.
                gen_DataGridView.Rows(i).Cells("gen_dgv_msg").Value = err_list_gen & vbCrLf & val

                gen_DataGridView.Rows(i).Cells("gen_dgv_from").Style.BackColor = Color.PeachPuff

                gen_tot_err_cnt += 1
            Else
                gen_DataGridView.Rows(i).Cells("gen_dgv_from").Style.BackColor = Color.Empty
            End If

        Else
            For i = 0 To gen_DataGridView.Rows.Count - 1
                ' The bar shows the row about to be processed and is set to its maximum after the
                ' loop ends.
                gen_ProgressBar.Value = i
                Application.DoEvents()
                If sel = 0 Or (sel = -1 And gen_DataGridView.Rows(i).Cells(0).Value = True) Then

                    gen_folder(i, val, 0)
                    If err_list_gen > "" Then
                        gen_row_err_cnt += 1
                        gen_DataGridView.Rows(i).Cells("gen_dgv_msg").Value = err_list_gen & vbCrLf & val
                        gen_DataGridView.Rows(i).Cells("gen_dgv_from").Style.BackColor = Color.PeachPuff

                        gen_tot_err_cnt += 1
                    Else
                        gen_DataGridView.Rows(i).Cells("gen_dgv_from").Style.BackColor = Color.Empty
                    End If
                End If
            Next
        End If

        Application.DoEvents()

        out = "Folders Processed: " & Format(gen_cnt, "0") & vbCrLf
        If gen_row_err_cnt > 0 Then out = out & "Folders with error: " & Format(gen_row_err_cnt, "0") & vbCrLf

        ' Elapsed minutes keep one decimal, so a 90-second run reports "1.5".
        out = out & "Completion time(minutes): " & Format(Now.Subtract(last_tm).TotalMinutes, "0.0")

        gen_ProgressBar.Value = gen_ProgressBar.Maximum

        ' Clearing the grid is offered only after a fully clean run over many rows. Any error, or
        ' a single-row run, just shows the summary.
        If gen_tot_err_cnt = 0 And sel <> 1 Then  'this is for the cancel button
            out = out & vbCrLf & "do you want to clear the grid?"
            If MsgBox(out, MsgBoxStyle.YesNo) = vbYes Then
                gen_DataGridView.Rows.Clear()
            End If
        Else
            MsgBox(out)
        End If

        BringToFront()  'this makes it appear in foreground
        folder_tab_window.BringToFront()

        ' Must run before the run ends so the group box is usable again and cancel goes back to
        ' disabled.
        gen_clear_cancel()
        gen_ProgressBar.Value = 0

        If gen_clear_after.Checked = True Then ' reset stuff
            gen_clear_after.Checked = False
            ' Assigning a CheckState to Checked converts it: Unchecked becomes False, and Checked
            ' or Indeterminate becomes True. This reset of the five options to their setup
            ' defaults happens only when clear-after was ticked, and that box unticks itself.
            gen_set_flac.Checked = setup_gen_set_flac.CheckState
            gen_set_ffp.Checked = setup_gen_set_ffp.CheckState
            gen_set_st5.Checked = setup_gen_set_st5.CheckState
            gen_set_md5.Checked = setup_gen_set_md5.CheckState
            gen_set_spec.Checked = setup_gen_set_spec.CheckState
        End If

        Me.Cursor = Cursors.Default

    End Sub

End Class
