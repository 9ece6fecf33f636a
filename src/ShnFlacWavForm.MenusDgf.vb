' Handles the context-menu actions for the gen and wav grids: copying checked rows into another
' grid, opening a row's source or output folder, bulk-setting checkbox columns and sorting. It
' also launches an external checker for each wav row whose dgf box is ticked. The number of
' launches is limited by comparing a count of matching running processes with dgf_max.
' wav_folder_dgf_process walks rows from wav_dgf_cnt_from to wav_dgf_cnt_to and stores its
' position in wav_dgf_cnt_from, so the next wav_dgf_timer tick resumes where it stopped. The
' output-file helpers fall back to ShnFlacWav\output under the user's Personal folder when the
' given location can't be used.
Imports System.IO          ' directory functions

Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    '------------------------------------------   wav main

    Private Sub gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem.Click

        ' cnt counts the rows copied, so the sort-and-dedupe pass runs only when something was
        ' added.
        Dim cnt As Integer = 0

        ' Moving focus off the grid ends any cell edit in progress, so a checkbox the user just
        ' clicked is committed before column 0 is read.
        gen_clear_sel.Focus()

        For r As Integer = 0 To gen_DataGridView.Rows.Count - 1
            ' Column 0 is the selection checkbox. An empty cell compares as not True, so that row
            ' is skipped.
            If gen_DataGridView.Rows(r).Cells(0).Value = True Then
                ' Each new test row gets -1 in its first column and the source folder in its
                ' second; duplicates are removed afterwards by sort_test_dgv_remove_dups.
                test_DataGridView.Rows.Add(-1, gen_DataGridView.Rows(r).Cells("gen_dgv_from").Value)
                cnt += 1
            End If
        Next

        If cnt > 0 Then
            sort_test_dgv_remove_dups()
        End If

    End Sub

    Private Sub gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem.Click

        Dim fn As String            ' folder name of current row
        Dim out_folder As String    ' output folder
        Dim fld As String           ' folder to open

        If gen_DataGridView.CurrentCell Is Nothing Then Exit Sub ' no row to act on
        Dim r As Integer = gen_DataGridView.CurrentCell.RowIndex

        fn = gen_DataGridView.Rows(r).Cells("gen_dgv_from").Value
        out_folder = gen_output_folder.Text

        ' With flac output chosen, the folder opened is the output folder joined to
        ' get_just_filename(fn) plus ".flacf"; otherwise the row's own source folder is opened.
        If gen_set_flac.Checked Then
            ' Drops one trailing backslash so the join below yields a single separator, e.g.
            ' "D:\out\" becomes "D:\out" before "\" and the name are added.
            If right_old(out_folder, 1) = "\" Then
                out_folder = Mid(out_folder, 1, Len(out_folder) - 1)
            End If
            fld = out_folder & "\" & get_just_filename(fn) & ".flacf"
        Else
            fld = fn
        End If

        open_volume(fld)

    End Sub

    Private Sub wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem.Click

        If wav_DataGridView.CurrentRow Is Nothing Then Exit Sub ' no row to act on
        ' Uses CurrentRow rather than CurrentCell and opens the source folder itself, not an
        ' output folder.
        Dim fn As String = wav_DataGridView.CurrentRow.Cells("wav_dgv_from").Value

        open_volume(fn)

    End Sub

    Private Sub wav_SetAllSelColumnSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_SetAllSelColumnSelectedToolStripMenuItem.Click

        Dim r As Integer

        Me.Cursor = Cursors.WaitCursor

        For r = 0 To wav_DataGridView.RowCount - 1

            ' The cancel label is checked on every row. DoEvents below lets a cancel click change
            ' it mid-loop, and the cursor is still restored after Exit For.
            If wav_cancel.Text = "Canceled" Then Exit For

            wav_DataGridView.Rows(r).Cells(0).Value = True
            Application.DoEvents()

        Next

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub wav_SetAllSelColumnUnSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_SetAllSelColumnUnSelectedToolStripMenuItem.Click

        Dim r As Integer

        Me.Cursor = Cursors.WaitCursor

        For r = 0 To wav_DataGridView.RowCount - 1

            ' Same cancel and DoEvents pattern as the select-all handler above, but clears every
            ' box.
            If wav_cancel.Text = "Canceled" Then Exit For

            wav_DataGridView.Rows(r).Cells(0).Value = False
            Application.DoEvents()

        Next

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub wav_wavCurrentRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_wavCurrentRowToolStripMenuItem.Click

        wav_folders(1)

    End Sub

    Private Sub wav_CopySelectedwavGridRowstogenGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem.Click

        Dim cnt As Integer = 0

        wav_clear_sel.Focus()

        For r As Integer = 0 To wav_DataGridView.Rows.Count - 1
            If wav_DataGridView.Rows(r).Cells(0).Value = True Then
                ' Rows go through gen_row_add with an empty second value, then the gen grid is
                ' sorted and de-duplicated once at the end.
                gen_row_add(wav_DataGridView.Rows(r).Cells("wav_dgv_from").Value, "")
                cnt += 1
            End If
        Next

        If cnt > 0 Then
            sort_gen_dgv_remove_dups()
        End If

    End Sub

    Private Sub wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem.Click

        Dim cnt As Integer = 0

        wav_clear_sel.Focus()

        For r As Integer = 0 To wav_DataGridView.Rows.Count - 1
            If wav_DataGridView.Rows(r).Cells(0).Value = True Then
                test_DataGridView.Rows.Add(-1, wav_DataGridView.Rows(r).Cells("wav_dgv_from").Value)
                cnt += 1
            End If
        Next

        If cnt > 0 Then
            sort_test_dgv_remove_dups()
        End If

    End Sub

    Private Sub wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem.Click

        Dim fn As String            ' folder name of current row
        Dim out_folder As String    ' output folder
        Dim fld As String           ' folder to open

        If wav_DataGridView.CurrentCell Is Nothing Then Exit Sub ' no row to act on
        Dim r As Integer = wav_DataGridView.CurrentCell.RowIndex

        fn = wav_DataGridView.Rows(r).Cells("wav_dgv_from").Value
        out_folder = wav_output_folder.Text

        If right_old(out_folder, 1) = "\" Then
            out_folder = Mid(out_folder, 1, Len(out_folder) - 1)
        End If
        ' Unlike the gen version, this always opens the output location, with the ".wavf" suffix.
        fld = out_folder & "\" & get_just_filename(fn) & ".wavf"

        open_volume(fld)

    End Sub

    ''' <summary>
    ''' Counts digiflawfinder processes treated as busy: a title starting with "DigiFlawFinder" and
    ''' ending " - working", or an empty or "null" title. For titles "DigiFlawFinder - working",
    ''' "DigiFlawFinder" and "", the result is 2; an idle window is not counted.
    ''' </summary>
    Function dgf_process_count() As Integer

        Dim rtn As Integer = 0

        Dim PS() As System.Diagnostics.Process

        Dim t As String = ""

        PS = System.Diagnostics.Process.GetProcessesByName("digiflawfinder")

        For r As Integer = 0 To PS.Count - 1

            t = PS(r).MainWindowTitle
            ' 14 is the length of "DigiFlawFinder".
            If Mid(t, 1, 14) = "DigiFlawFinder" Then
                If right_old(t, 10) = " - working" Then
                    rtn += 1
                End If
            ElseIf t = "" Or t = "null" Then ' Mono gives "null" for a process with no window
                rtn += 1
            End If

        Next


        dgf_process_count = rtn

    End Function

    ''' <summary>
    ''' Starts the program named in set_dgf_text for row j, with fld as its working directory and
    ''' arguments " -sfw" plus the quoted folder. Any exception is swallowed, so a failed launch
    ''' gives no message, and the caller still treats the row as launched.
    ''' </summary>
    Sub wav_folder_dgf(ByVal j As Integer)

        Dim command_files As String ' files to pass as parameter to .exe

        Dim fn As String = ""       ' wav/shn file name
        Dim [of] As String = ""     ' destination output flac folder
        Dim fld As String = ""      ' source folder

        Dim drive_letter As String  ' cd rom drive letter

        drive_letter = ""
        command_files = ""

        Try

            wav_folder_set_fld_to_use(j, fn, [of], fld, drive_letter) ' get of and fld from check boxes or file names

            ' generate the command line files to pass as parameter to dig_flaw_finder
            ' put in quotes so will still load command files if path has a space in it.

            If drive_is_cdrom(drive_letter) = 0 Then
                ' The quoted file name is added only when drive_is_cdrom returns 0 for the row's
                ' drive letter; e.g. C:\a b\x.wav becomes ` "C:\a b\x.wav"` with a leading space.
                command_files = " " & qt & fn & qt
            End If

            Dim p = New Process

            p.StartInfo.CreateNoWindow = False
            p.StartInfo.RedirectStandardInput = False
            ' UseShellExecute True requires all the Redirect flags to stay False.
            p.StartInfo.UseShellExecute = True
            p.StartInfo.RedirectStandardOutput = False
            p.StartInfo.RedirectStandardError = False

            p.StartInfo.FileName = set_dgf_text.Text

            p.StartInfo.WorkingDirectory = fld

            p.StartInfo.Arguments = " -sfw " & qt & fld & qt & command_files

            p.Start()

            ' Close only releases this Process object; the started program keeps running and is
            ' not waited for.
            p.Close()

            Application.DoEvents()

        Catch ex2 As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Loop stops once j passes wav_dgf_cnt_to, or when d reaches dgf_max and dgf_max is above 0
    ''' (And binds tighter than Or). A blank or non-numeric dgf_max gives Val 0, which means no
    ''' limit. Example: limit 2, one running, rows 5..9 ticked: row 5 starts, d becomes 2,
    ''' wav_dgf_cnt_from becomes 6, and the timer is re-enabled.
    ''' </summary>
    Sub wav_folder_dgf_process()

        Dim d As Integer = dgf_process_count()    ' see how many currently running

        Dim j As Integer = wav_dgf_cnt_from

        Do Until j > wav_dgf_cnt_to Or d >= Val(dgf_max.Text) And Val(dgf_max.Text) > 0

            If wav_DataGridView.Rows(j).Cells("wav_dgv_dgf").Value = True Then
                wav_folder_dgf(j)
                wav_DataGridView.Rows(j).Cells("wav_dgv_dgf").Style.BackColor = Nothing
                ' d is counted up locally rather than re-queried, because a just-started process
                ' may not yet show the " - working" title; the next pass recounts from scratch.
                d += 1
            End If

            j += 1
            ' Saved after each row so a later pass resumes at the first unvisited row.
            wav_dgf_cnt_from = j

        Loop

        ' The timer is re-armed only while rows remain, so the chain ends by itself after the last
        ' row.
        If j <= wav_dgf_cnt_to Then
            wav_dgf_timer.Enabled = True ' starts timer back in again  '  to avoid weird error when trying access a control on a different thread to the main gui thread
        End If


    End Sub


    Private Sub wav_dgf_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_dgf_timer.Tick

        ' Disabled first so that a tick processed by DoEvents during the pass can't start a
        ' second, overlapping pass; the pass re-enables the timer if work remains.
        wav_dgf_timer.Enabled = False
        wav_folder_dgf_process()

    End Sub

    Private Sub wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem.Click

        Dim r As Integer

        Me.Cursor = Cursors.WaitCursor

        For r = 0 To wav_DataGridView.RowCount - 1

            If wav_cancel.Text = "Canceled" Then Exit For

            ' The header checkbox is read on each row and copied into every row's dgf cell;
            ' Indeterminate counts as unchecked and writes False.
            If wav_set_dgf.CheckState() = CheckState.Checked Then
                wav_DataGridView.Rows(r).Cells.Item("wav_dgv_dgf").Value = True
            Else
                wav_DataGridView.Rows(r).Cells.Item("wav_dgv_dgf").Value = False
            End If
            Application.DoEvents()

        Next

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem.Click

        Dim r As Integer

        Me.Cursor = Cursors.WaitCursor

        For r = 0 To wav_DataGridView.RowCount - 1

            If wav_cancel.Text = "Canceled" Then Exit For

            If wav_set_spec.CheckState() = CheckState.Checked Then
                wav_DataGridView.Rows(r).Cells.Item("wav_dgv_spec").Value = True
            Else
                wav_DataGridView.Rows(r).Cells.Item("wav_dgv_spec").Value = False
            End If
            Application.DoEvents()

        Next

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Help_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_File.Click

        Try
            ' Opens the help page with whatever program the shell associates with .htm files.
            System.Diagnostics.Process.Start(work_folder & "\shnflacwav_help.htm")
        Catch
            MsgBox("could not open: " & work_folder & "\shnflacwav_help.htm")
        End Try

    End Sub

    Private Sub set_dgf_text_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles set_dgf_text.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop, True), String())
            ' When several files are dropped, each one overwrites the text, so the last one stays.
            For Each file As String In files
                set_dgf_text.Text = file
            Next
        End If
    End Sub


    Private Sub set_dgf_text_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles set_dgf_text.DragOver
        Try
            ' Only file drops show the copy cursor; anything else is refused.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try
    End Sub

    Private Sub SortGridByJustFolderNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortGridByJustFolderNameToolStripMenuItem.Click
        Me.wav_DataGridView.Sort(Me.wav_dgv_just_folder_name, System.ComponentModel.ListSortDirection.Ascending)

        ' Records which column the grid is sorted by, for code that reads
        ' wav_dgv_sort_just_folder_name.
        wav_dgv_sort_just_folder_name = True

    End Sub

    Private Sub SortGridByFullFolderNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortGridByFullFolderNameToolStripMenuItem.Click
        Me.wav_DataGridView.Sort(Me.wav_dgv_from, System.ComponentModel.ListSortDirection.Ascending)

        wav_dgv_sort_just_folder_name = False

    End Sub

    Function check_output_folder_for_read_only(ByVal fn As String) As String

        ' The first two characters, e.g. "D:", are checked. When drive_is_cdrom returns -1, fn is
        ' replaced by the Personal-folder output path; otherwise it is returned unchanged.
        If drive_is_cdrom(Mid(fn, 1, 2)) = -1 Then
            make_directory("output")
            fn = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\ShnFlacWav\output\"
        End If

        Return fn

    End Function


    ''' <summary>
    ''' Sets c to a new writer for fn. On failure, err keeps that message and a second try writes
    ''' the same file name into the Personal-folder output directory, clearing err if it succeeds.
    ''' If both fail, c is not assigned here and err still holds the first error, so callers must
    ''' check err.
    ''' </summary>
    Sub create_output_file(ByRef c As System.IO.StreamWriter, ByVal fn As String, ByRef err As String)

        err = ""
        Try
            c = File.CreateText(fn)
        Catch ex As Exception
            err = ex.Message
            GoTo try_documents_folder
        End Try

        ' A successful first attempt skips the fallback.
        Exit Sub

try_documents_folder:

        Dim df As String

        make_directory("output")
        df = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\ShnFlacWav\output\" & get_just_filename(fn)

        Try
            c = File.CreateText(df) ' overwrites file if exists
            err = ""
        Catch ex As Exception
            make_directory("output")
            df = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\ShnFlacWav\output\"
        End Try


    End Sub

End Class
