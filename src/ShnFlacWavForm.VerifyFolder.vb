' Checks the audio folders listed in the test grid. test_folder takes one grid row's folder and
' passes every file found up to four levels deep to test_add_fil_to_tbl. It then runs the flac,
' shn, ffp/st5 and md5 checks against fils(1..last_fils) and writes per-category counts, colours
' and the report text back into that row. The module-level counters and the file list are reset at
' the start of each folder, and the test_file_* routines fill them while that folder is processed.
' Work stops wherever test_cancel.Text reads "Canceled" or err_list_test holds any text.
Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' j is the grid row index. rpt is ByRef and rebuilt from empty, and each test routine appends
    ''' its section to it. Any early Exit Sub leaves that row's result cells untouched.
    ''' </summary>
    Public Sub test_folder(ByVal j As Integer, ByRef rpt As String)

        ' Clearing err_list_test matters because any non-empty value is treated as a stop signal
        ' by every loop and test below.
        rpt = ""
        err_list_test = ""

        ' The previous folder's list is discarded. The list is 1-based in use, because the test
        ' routines loop from 1 to last_fils.
        last_fils = 0
        ReDim fils(max_fils)

        ' The counters are reset per folder because they feed only this row's cells. The two
        ' mycs_only flags start at 0, which equals TriState.False, so green text stays off unless
        ' a test routine sets them.
        test_flac_cnt = 0
        test_shn_cnt = 0
        test_md5_cnt = 0
        test_ffp_cnt = 0
        test_st5_cnt = 0
        test_md5_mycs_only = 0
        test_ffp_mycs_only = 0
        test_mycs_cnt = 0

        test_flac_flac_cnt = 0
        test_shn_shn_cnt = 0
        test_fs_err_cnt = 0
        test_md5_fs_cnt = 0
        test_md5_fs_err_cnt = 0
        test_md5_txt_cnt = 0
        test_md5_txt_err_cnt = 0
        test_md5_oth_cnt = 0
        test_md5_oth_err_cnt = 0
        test_md5_wav_cnt = 0
        test_md5_wav_err_cnt = 0
        test_ffp_fs_cnt = 0
        test_ffp_fs_err_cnt = 0
        ' s1 is the row's root folder. It is also passed to the flac and shn tests, which strip it
        ' from file paths to show a relative name.
        Dim s1 As String = test_DataGridView.Rows(j).Cells("test_dgv_folder").Value

        ' Checked once before scanning, after the counters are reset, so a cancelled run still
        ' clears this folder's state.
        If test_cancel.Text = "Canceled" Then Exit Sub

        Try
            ' Files directly in the root folder. If listing fails (for example, the folder no
            ' longer exists), the message goes to set_error and the row is abandoned.
            For Each foundFile1 As String In My.Computer.FileSystem.GetFiles(s1)
                If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit Sub

                Application.DoEvents()
                test_add_fil_to_tbl(foundFile1)
            Next
        Catch ex As Exception
            Call set_error("error: " & ex.Message)
            Exit Sub
        End Try
        Try
            ' Levels two to four are walked by hand with nested loops, each in its own Try. A
            ' failure at one level records the message and leaves only that loop; the outer loop
            ' then checks the stop condition again on its next pass.
            For Each foundFile1 As String In My.Computer.FileSystem.GetDirectories(s1)
                If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit For

                Application.DoEvents()

                Try
                    For Each foundFile2 As String In My.Computer.FileSystem.GetFiles(foundFile1)
                        If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit For

                        Application.DoEvents()
                        test_add_fil_to_tbl(foundFile2)
                    Next
                    Try
                        For Each foundFile2 As String In My.Computer.FileSystem.GetDirectories(foundFile1)
                            If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit For

                            Application.DoEvents()

                            Try
                                ' Files at the third level. Unlike the other levels, this loop
                                ' does not yield to the UI.
                                For Each foundFile3 As String In My.Computer.FileSystem.GetFiles(foundFile2)
                                    If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit For

                                    test_add_fil_to_tbl(foundFile3)
                                Next
                                Try
                                    For Each foundFile3 As String In My.Computer.FileSystem.GetDirectories(foundFile2)
                                        If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit For

                                        Application.DoEvents()

                                        Try
                                            For Each foundFile4 As String In My.Computer.FileSystem.GetFiles(foundFile3)
                                                If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit For

                                                Application.DoEvents()
                                                test_add_fil_to_tbl(foundFile4)
                                            Next
                                            ' A directory found at the fifth level is not scanned.
                                            ' Each one found raises the same "too many subfolder
                                            ' levels" message through set_error.
                                            For Each foundFile4 As String In My.Computer.FileSystem.GetDirectories(foundFile3)
                                                If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit For

                                                Application.DoEvents()
                                                Call set_error("folder has too many subfolder levels - only looking at files in first 4 levels")
                                            Next
                                        Catch ex As Exception
                                            Call set_error("error: " & ex.Message)
                                            Exit For
                                        End Try

                                    Next
                                Catch ex As Exception
                                    Call set_error("error: " & ex.Message)
                                    Exit For
                                End Try
                            Catch ex As Exception
                                Call set_error("error: " & ex.Message)
                                Exit For
                            End Try

                        Next
                    Catch ex As Exception
                        Call set_error("error: " & ex.Message)
                        Exit For
                    End Try
                Catch ex As Exception
                    Call set_error("error: " & ex.Message)
                    Exit For
                End Try

            Next
        Catch ex As Exception
            Call set_error("error: " & ex.Message)
            Exit Sub
        End Try

        ' Checked again after the scan, because an inner Exit For only leaves its own loop and the
        ' scan can end with an error recorded.
        If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit Sub

        Application.DoEvents()

        ' A test runs only if the scan counted at least one file of its kind and either its
        ' checkbox is ticked or test_all is True. The menu handler sets test_all to True when no
        ' box is ticked, so then every applicable test runs. The order is flac, shn, ffp, md5.
        If test_flac_cnt > 0 And (test_flac.Checked = True Or test_all = TriState.True) _
        And err_list_test = "" And test_cancel.Text <> "Canceled" Then _
        Call test_file_flac(rpt, s1)

        If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit Sub

        Application.DoEvents()

        If test_shn_cnt > 0 And (test_shn.Checked = True Or test_all = TriState.True) _
        And err_list_test = "" And test_cancel.Text <> "Canceled" Then _
        Call test_file_shn(rpt, s1)

        If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit Sub

        Application.DoEvents()

        ' test_file_ffp covers three cases: ffp files, st5 files and the mycs ffp option. Any one
        ' of them that qualifies triggers it.
        If ((test_ffp_cnt > 0 And (test_ffp.Checked = True Or test_all = TriState.True)) _
        Or (test_st5_cnt > 0 And (test_st5.Checked = True Or test_all = TriState.True)) _
        Or (test_mycs_cnt > 0 And (test_mycs_ffp.Checked = True Or test_all = TriState.True))) _
        And err_list_test = "" And test_cancel.Text <> "Canceled" Then _
        Call test_file_ffp(rpt)

        If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit Sub

        Application.DoEvents()


        ' test_file_md5 serves both plain md5 files and the mycs md5 option.
        If ((test_md5_cnt > 0 And (test_md5.Checked = True Or test_all = TriState.True)) _
        Or (test_mycs_cnt > 0 And (test_mycs_md5.Checked = True Or test_all = TriState.True))) _
        And err_list_test = "" And test_cancel.Text <> "Canceled" Then Call test_file_md5(rpt)

        If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit Sub
        Application.DoEvents()

        ' The trailer is added only after every selected test has run without cancel or error.
        Call add_trailer_to_rpt(rpt)

        ' The fs cell merges flac and shn results. For example, 3 flac files plus 2 shn files with
        ' 1 failure gives fmt_test_cell(5, 1) = "5-1".
        test_DataGridView.Rows(j).Cells("test_dgv_fs").Value = _
            fmt_test_cell(test_flac_flac_cnt + test_shn_shn_cnt, test_fs_err_cnt)
        test_DataGridView.Rows(j).Cells("test_dgv_md5_fs").Value = _
            fmt_test_cell(test_md5_fs_cnt, test_md5_fs_err_cnt)
        test_DataGridView.Rows(j).Cells("test_dgv_md5_txt").Value = _
            fmt_test_cell(test_md5_txt_cnt, test_md5_txt_err_cnt)
        test_DataGridView.Rows(j).Cells("test_dgv_md5_wav").Value = _
            fmt_test_cell(test_md5_wav_cnt, test_md5_wav_err_cnt)
        test_DataGridView.Rows(j).Cells("test_dgv_md5_oth").Value = _
            fmt_test_cell(test_md5_oth_cnt, test_md5_oth_err_cnt)

        test_DataGridView.Rows(j).Cells("test_dgv_ffp").Value = _
            fmt_test_cell(test_ffp_fs_cnt, test_ffp_fs_err_cnt)

        test_DataGridView.Rows(j).Cells("test_dgv_msg").Value = rpt
        ' Each category with failures adds one to its row counter and to test_tot_err_cnt, however
        ' many files failed. Color.Empty clears a highlight left by an earlier run of the same
        ' row.
        If test_fs_err_cnt > 0 Then
            test_row_fs_err_cnt = test_row_fs_err_cnt + 1
            test_DataGridView.Rows(j).Cells("test_dgv_fs").Style.BackColor = Color.PeachPuff
            test_tot_err_cnt = test_tot_err_cnt + 1
        Else
            test_DataGridView.Rows(j).Cells("test_dgv_fs").Style.BackColor = Color.Empty
        End If
        If test_md5_fs_err_cnt > 0 Then
            test_row_md5_fs_err_cnt = test_row_md5_fs_err_cnt + 1
            test_DataGridView.Rows(j).Cells("test_dgv_md5_fs").Style.BackColor = Color.PeachPuff
            test_tot_err_cnt = test_tot_err_cnt + 1
        Else
            test_DataGridView.Rows(j).Cells("test_dgv_md5_fs").Style.BackColor = Color.Empty
        End If
        If test_md5_txt_err_cnt > 0 Then
            test_row_md5_txt_err_cnt = test_row_md5_txt_err_cnt + 1
            test_DataGridView.Rows(j).Cells("test_dgv_md5_txt").Style.BackColor = Color.PeachPuff
            test_tot_err_cnt = test_tot_err_cnt + 1
        Else
            test_DataGridView.Rows(j).Cells("test_dgv_md5_txt").Style.BackColor = Color.Empty
        End If
        If test_md5_wav_err_cnt > 0 Then
            test_row_md5_wav_err_cnt = test_row_md5_wav_err_cnt + 1
            test_DataGridView.Rows(j).Cells("test_dgv_md5_wav").Style.BackColor = Color.PeachPuff
            test_tot_err_cnt = test_tot_err_cnt + 1
        Else
            test_DataGridView.Rows(j).Cells("test_dgv_md5_wav").Style.BackColor = Color.Empty
        End If
        If test_md5_oth_err_cnt > 0 Then
            test_row_md5_oth_err_cnt = test_row_md5_oth_err_cnt + 1
            test_DataGridView.Rows(j).Cells("test_dgv_md5_oth").Style.BackColor = Color.PeachPuff
            test_tot_err_cnt = test_tot_err_cnt + 1
        Else
            test_DataGridView.Rows(j).Cells("test_dgv_md5_oth").Style.BackColor = Color.Empty
        End If
        If test_ffp_fs_err_cnt > 0 Then
            test_row_ffp_fs_err_cnt = test_row_ffp_fs_err_cnt + 1
            test_DataGridView.Rows(j).Cells("test_dgv_ffp").Style.BackColor = Color.PeachPuff
            test_tot_err_cnt = test_tot_err_cnt + 1
        Else
            test_DataGridView.Rows(j).Cells("test_dgv_ffp").Style.BackColor = Color.Empty
        End If

        ' The forecolor turns green only when a test routine set the flag to TriState.True.
        ' Otherwise it is reset, so a re-test does not keep a stale colour.
        If test_md5_mycs_only = TriState.True Then
            test_DataGridView.Rows(j).Cells("test_dgv_md5_fs").Style.ForeColor = Color.Green
        Else
            test_DataGridView.Rows(j).Cells("test_dgv_md5_fs").Style.ForeColor = Color.Empty
        End If
        If test_ffp_mycs_only = TriState.True Then
            test_DataGridView.Rows(j).Cells("test_dgv_ffp").Style.ForeColor = Color.Green
        Else
            test_DataGridView.Rows(j).Cells("test_dgv_ffp").Style.ForeColor = Color.Empty
        End If
        ' test_cnt counts only folders that reached this point. Cancelled or failed folders return
        ' earlier and are not counted.
        test_cnt = test_cnt + 1

    End Sub
    ''' <summary>
    ''' Runs the whole selection through test_folders with -1 as the argument.
    ''' </summary>
    Private Sub test_execute_sel_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles test_execute_sel.Click
        Call test_folders(-1)
    End Sub

    ''' <summary>
    ''' Tests only the row holding the current cell. It sets up the progress bar and the test
    ''' selection, then restores the UI afterwards.
    ''' </summary>
    Private Sub TestCurrentRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestCurrentRowToolStripMenuItem.Click

        Dim rw As Integer
        Dim rpt As String = ""
        If test_DataGridView.CurrentCell Is Nothing Then Exit Sub ' no row to act on
        Me.Cursor = Cursors.WaitCursor

        ' With Maximum set to 1, the bar shows a single step: 0 while testing and 1 when done.
        test_ProgressBar.Minimum = 0
        test_ProgressBar.Value = 0
        test_ProgressBar.Maximum = 1

        Call test_initial_cncl()
        ' If no test box is ticked, test_all becomes True, so test_folder runs every test whose
        ' file type is present.
        If test_flac.Checked = True _
        Or test_shn.Checked = True _
        Or test_ffp.Checked = True _
        Or test_md5.Checked = True _
        Or test_st5.Checked = True _
        Or test_mycs_ffp.Checked = True _
        Or test_mycs_md5.Checked = True Then
            test_all = TriState.False
        Else
            test_all = TriState.True
        End If
        rw = test_DataGridView.CurrentCell.RowIndex

        Call test_folder(rw, rpt)

        ' If an error was recorded, the row's message cell is overwritten with the error text
        ' followed by whatever report had been built. The folder cell is highlighted, and it is
        ' reset to Color.Empty on success.
        If err_list_test > "" Then
            test_row_err_cnt = test_row_err_cnt + 1

            test_DataGridView.Rows(rw).Cells("test_dgv_msg").Value = err_list_test & vbCrLf _
            & rpt

            test_DataGridView.Rows(rw).Cells("test_dgv_folder").Style.BackColor = Color.PeachPuff

        Else
            test_DataGridView.Rows(rw).Cells("test_dgv_folder").Style.BackColor = Color.Empty
        End If
        test_ProgressBar.Value = 1
        MsgBox("Test of Current Row Complete")

        ' "Clear after" is one-shot: it unticks itself and restores each test box from its setup
        ' default. Assigning a CheckState to Checked makes Unchecked (0) False and any other state
        ' True.
        If test_clear_after.Checked = True Then
            test_clear_after.Checked = False
            test_flac.Checked = setup_test_set_flac.CheckState
            test_shn.Checked = setup_test_set_shn.CheckState
            test_ffp.Checked = setup_test_set_ffp.CheckState
            test_st5.Checked = setup_test_set_st5.CheckState
            test_md5.Checked = setup_test_set_md5.CheckState
            test_mycs_ffp.Checked = setup_test_set_mycs_ffp.CheckState
            test_mycs_md5.Checked = setup_test_set_mycs_md5.CheckState
        End If


        ' Runs after the message box, so the cancel state is cleared only after the user has
        ' acknowledged completion.
        Call test_clear_cancel()

        test_ProgressBar.Value = 0
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Formats a passed/failed pair for a grid cell. (0,0) gives "", so categories with no files
    ''' stay blank. (4,0) gives "4". (5,2) gives "5-2". (0,2) also shows "0-2", because errors are
    ''' shown whenever they are above zero.
    ''' </summary>
    Public Function fmt_test_cell(ByVal i1 As Integer, ByVal i2 As Integer) As String
        If i1 = 0 And i2 = 0 Then
            fmt_test_cell = ""
        ElseIf i2 > 0 Then
            fmt_test_cell = Format(i1, "0") & "-" & Format(i2, "0")
        Else
            fmt_test_cell = Format(i1, "0")
        End If
    End Function
    ''' <summary>
    ''' For each listed file whose extension is "flac", runs flac -t. A file passes when the last
    ''' line of flac's stderr ends in "ok".
    ''' </summary>
    Public Sub test_file_flac(ByRef rpt As String, ByVal fld As String)
        Dim f_sts As String
        Dim file_ext As String
        Dim lp1 As Int32
        Dim line1 As String

        Call add_header_to_rpt(rpt, "flac file test")

        ' The loop walks the list built by test_folder, so it must run after that scan within the
        ' same folder pass.
        For lp1 = 1 To last_fils
            If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit Sub

            Application.DoEvents()

            file_ext = get_file_extension(fils(lp1))

            Select Case file_ext
                Case "flac"
                    test_flac_flac_cnt = test_flac_flac_cnt + 1
                    test_curr_folder.Text = get_parent_folder(fils(lp1))
                    ' Strips the root folder and its separator. For example, fld "C:\a" (length 4)
                    ' and file "C:\a\x.flac" (length 11) give Mid(file, 6, 6) = "x.flac".
                    test_curr_file.Text = Mid(fils(lp1), Len(fld) + 2, Len(fils(lp1)) - Len(fld) - 1)

                    Application.DoEvents()
                    Try
                        'run flac -t command and save output for examination
                        Dim Proc As New Process
                        Proc.StartInfo.CreateNoWindow = True
                        Proc.StartInfo.RedirectStandardInput = True
                        Proc.StartInfo.UseShellExecute = False
                        Proc.StartInfo.RedirectStandardOutput = True
                        Proc.StartInfo.RedirectStandardError = True
                        ' flac.exe is expected in work_folder, and the working directory is set to
                        ' the file's own folder.
                        Proc.StartInfo.FileName = work_folder & "\flac.exe"
                        Proc.StartInfo.WorkingDirectory = test_curr_folder.Text
                        Proc.StartInfo.Arguments = " -t " & " " & qt & fils(lp1) & qt
                        Proc.Start()
                        ' flac reports its test result on stderr, which is read fully before
                        ' waiting for the process to end.
                        f_sts = Proc.StandardError.ReadToEnd
                        Proc.WaitForExit()
                        Proc.Close()
                        Application.DoEvents()

                        ' Only the last stderr line is judged. After trailing spaces are removed,
                        ' its last two characters are compared to "ok" in any case. Any other
                        ' ending counts one failure, and the trimmed line is quoted in the report.
                        line1 = get_last_line(f_sts)
                        If LCase(right_old(RTrim(line1), 2)) <> "ok" Then
                            test_fs_err_cnt = test_fs_err_cnt + 1
                            rpt = rpt & test_curr_file.Text & ": " & RTrim(LTrim(line1)) & vbCrLf
                        Else
                            rpt = rpt & test_curr_file.Text & ": " & "ok" & vbCrLf
                        End If

                    Catch ex As Exception
                        ' An exception while launching or reading flac records the error and skips
                        ' all remaining flac files in the folder.
                        Call set_error("error: " & ex.Message)
                        Exit For
                    End Try
                    Application.DoEvents()
            End Select
        Next lp1
    End Sub
    ''' <summary>
    ''' For each listed file whose extension is "shn", runs shorten to decompress it. Any text on
    ''' stderr counts as a failure, and empty stderr counts as "ok".
    ''' </summary>
    Public Sub test_file_shn(ByRef rpt As String, ByVal fld As String)
        Dim f_sts As String
        Dim f_rpt As String
        Dim file_ext As String
        Dim lp1 As Int32

        Call add_header_to_rpt(rpt, "shn file test")

        For lp1 = 1 To last_fils

            If test_cancel.Text = "Canceled" Or err_list_test > "" Then Exit Sub

            Application.DoEvents()

            file_ext = get_file_extension(fils(lp1))

            Select Case file_ext
                Case "shn"
                    test_shn_shn_cnt = test_shn_shn_cnt + 1
                    test_curr_folder.Text = get_parent_folder(fils(lp1))
                    test_curr_file.Text = Mid(fils(lp1), Len(fld) + 2, Len(fils(lp1)) - Len(fld) - 1)

                    Application.DoEvents()
                    Try
                        'run shorten -x command and save output/status for examination
                        Dim Proc As New Process
                        Proc.StartInfo.CreateNoWindow = True
                        Proc.StartInfo.RedirectStandardInput = True
                        Proc.StartInfo.UseShellExecute = False
                        Proc.StartInfo.RedirectStandardOutput = True
                        Proc.StartInfo.RedirectStandardError = True
                        Proc.StartInfo.FileName = work_folder & "\shorten.exe"
                        Proc.StartInfo.WorkingDirectory = test_curr_folder.Text
                        ' "nul" is the output target, so the decoded audio is discarded and only
                        ' the decoder's complaints matter.
                        Proc.StartInfo.Arguments = " -x  " & qt & fils(lp1) & qt & " nul"

                        Proc.Start()
                        f_sts = Proc.StandardError.ReadToEnd
                        ' Standard output is read to its end, but its contents are not used in the
                        ' result.
                        f_rpt = Proc.StandardOutput.ReadToEnd
                        Proc.WaitForExit()
                        Proc.Close()
                        Application.DoEvents()

                        ' Unlike the flac report, each shn line names the file by its full path
                        ' rather than the path relative to the folder.
                        rpt = rpt & fils(lp1) & ": "
                        ' Only the first line of stderr goes into the report, and each file with
                        ' any stderr text adds one to test_fs_err_cnt.
                        If f_sts > "" Then
                            rpt = rpt & get_first_line(f_sts) & vbCrLf
                            test_fs_err_cnt = test_fs_err_cnt + 1
                        Else
                            rpt = rpt & "ok" & vbCrLf

                        End If


                    Catch ex As Exception
                        ' A launch or read failure records the error and abandons the remaining
                        ' shn files.
                        Call set_error("error: " & ex.Message)
                        Exit For
                    End Try
                    Application.DoEvents()
            End Select
        Next lp1
    End Sub
End Class
