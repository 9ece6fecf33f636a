' Restores stored user settings into the form's controls and runs a verification pass over the
' folders listed in the test grid. load_settings copies each stored flag into two checkboxes, a
' working one and a setup_ one, so test_folders can later reset the working test options from the
' setup copies. test_folders resets shared counters and calls test_folder for each selected row.
' It then reads err_list_test and those counters to colour rows and build a summary.
' make_directory creates file_root under My Documents, makes it the current directory, and then
' creates the requested folder.
Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel.ByteConverter

Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    Public Sub load_settings()

        Me.autodigiflawfinder.Text = My.Settings.autodigiflawfinder
        Me.autodocument.Text = My.Settings.autodocument
        Me.set_dgf_text.Text = My.Settings.set_dgf_text

        ' Val returns 0 for empty or non-numeric text, so a missing or malformed setting loads
        ' unchecked, while any nonzero number such as "1" loads checked.
        wav_set_thru_errors.Checked = Val(My.Settings.setup_wav_set_thru_errors) <> 0
        wav_set_dgf.Checked = Val(My.Settings.setup_wav_set_dgf) <> 0
        wav_set_spec.Checked = Val(My.Settings.setup_wav_set_spec) <> 0

        ' The setup_ checkboxes hold the same stored values as the working ones; test_folders
        ' copies them back into the working test boxes when test_clear_after is on.
        setup_wav_set_thru_errors.Checked = Val(My.Settings.setup_wav_set_thru_errors) <> 0
        setup_wav_set_dgf.Checked = Val(My.Settings.setup_wav_set_dgf) <> 0
        setup_wav_set_spec.Checked = Val(My.Settings.setup_wav_set_spec) <> 0

        test_flac.Checked = Val(My.Settings.setup_test_set_flac) <> 0
        test_shn.Checked = Val(My.Settings.setup_test_set_shn) <> 0
        test_ffp.Checked = Val(My.Settings.setup_test_set_ffp) <> 0
        test_md5.Checked = Val(My.Settings.setup_test_set_md5) <> 0
        test_st5.Checked = Val(My.Settings.setup_test_set_st5) <> 0
        test_mycs_md5.Checked = Val(My.Settings.setup_test_set_mycs_md5) <> 0
        test_mycs_ffp.Checked = Val(My.Settings.setup_test_set_mycs_ffp) <> 0

        setup_test_set_flac.Checked = Val(My.Settings.setup_test_set_flac) <> 0
        setup_test_set_shn.Checked = Val(My.Settings.setup_test_set_shn) <> 0
        setup_test_set_ffp.Checked = Val(My.Settings.setup_test_set_ffp) <> 0
        setup_test_set_md5.Checked = Val(My.Settings.setup_test_set_md5) <> 0
        setup_test_set_st5.Checked = Val(My.Settings.setup_test_set_st5) <> 0
        setup_test_set_mycs_md5.Checked = Val(My.Settings.setup_test_set_mycs_md5) <> 0
        setup_test_set_mycs_ffp.Checked = Val(My.Settings.setup_test_set_mycs_ffp) <> 0

        gen_set_flac.Checked = Val(My.Settings.setup_gen_set_flac) <> 0
        gen_set_ffp.Checked = Val(My.Settings.setup_gen_set_ffp) <> 0
        gen_set_md5.Checked = Val(My.Settings.setup_gen_set_md5) <> 0
        gen_set_st5.Checked = Val(My.Settings.setup_gen_set_st5) <> 0
        gen_set_spec.Checked = Val(My.Settings.setup_gen_set_spec) <> 0

        setup_gen_set_flac.Checked = Val(My.Settings.setup_gen_set_flac) <> 0
        setup_gen_set_ffp.Checked = Val(My.Settings.setup_gen_set_ffp) <> 0
        setup_gen_set_md5.Checked = Val(My.Settings.setup_gen_set_md5) <> 0
        setup_gen_set_st5.Checked = Val(My.Settings.setup_gen_set_st5) <> 0
        setup_gen_set_spec.Checked = Val(My.Settings.setup_gen_set_spec) <> 0

        gen_flac_level.Text = My.Settings.setup_gen_flac_level
        ' Format with "0" shows the stored maximum with no decimal places.
        dgf_max.Text = Format(My.Settings.setup_dgf_max, "0")

        load_listbox(My.Settings.setup_listbox1, setup_ListBox1)
        load_listbox(My.Settings.setup_listbox3, setup_listbox3)
        load_listbox(My.Settings.setup_listbox_gen_to, setup_listbox_gen_to)
        ' The output-folder combo is filled from the same stored text as setup_listbox_gen_to.
        load_combobox(My.Settings.setup_listbox_gen_to, gen_output_folder)
        ' A string compared with > "" is true for any non-empty value, so the first entry is
        ' selected only when the stored list has content.
        If My.Settings.setup_listbox_gen_to > "" Then
            gen_output_folder.SelectedIndex = 0
        End If
        load_combobox(My.Settings.setup_listbox3, wav_output_folder)
        If My.Settings.setup_listbox3 > "" Then
            wav_output_folder.SelectedIndex = 0
        End If

    End Sub

    Private Sub cancelsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelsettings.Click
        Me.Close()
    End Sub

    Private Sub savesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savesettings.Click
        save_settings()
    End Sub

    ''' <summary>
    ''' Every failure here is swallowed. If file_root cannot be created or entered, the current
    ''' directory stays where it was, and a relative s is created under that instead.
    ''' </summary>
    Public Sub make_directory(ByVal s As String)

        Dim my_path_dir As String

        my_path_dir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Try
            System.IO.Directory.SetCurrentDirectory(my_path_dir)
            System.IO.Directory.CreateDirectory(file_root)
            System.IO.Directory.SetCurrentDirectory(file_root)
        Catch ex As Exception
        End Try

        Try
            ' A relative s resolves against the current directory, which is normally file_root
            ' after the steps above.
            System.IO.Directory.CreateDirectory(s)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' sel = 0 tests every row, and sel = -1 tests only rows whose first cell is ticked. Any other
    ''' value tests no rows but still shows the summary.
    ''' </summary>
    Public Sub test_folders(ByVal sel As Integer)

        Dim msg1 As String
        Dim msg2 As String
        Dim ans As Object

        Dim start_time As Date

        msg2 = ""

        Me.Cursor = Cursors.WaitCursor
        start_time = Now

        ' test_all is true only when none of the seven test options is ticked; ticking any one of
        ' them turns it off.
        If test_flac.Checked = True _
                Or test_shn.Checked = True _
                Or test_ffp.Checked = True _
                Or test_md5.Checked = True _
                Or test_st5.Checked = True _
                Or test_mycs_ffp.Checked = True _
                Or test_mycs_md5.Checked = True Then

            test_all = False

        Else

            test_all = True

        End If

        test_ProgressBar.Minimum = 0
        test_ProgressBar.Value = 0
        ' Value runs from 0 to Rows.Count - 1 inside the loop and is set to Maximum afterwards, so
        ' the bar only fills completely after the last row.
        test_ProgressBar.Maximum = test_DataGridView.Rows.Count

        test_initial_cncl()
        test_thumbs_db_cnt = 0

        test_row_err_cnt = 0
        test_tot_err_cnt = 0
        test_row_fs_err_cnt = 0
        test_row_md5_fs_err_cnt = 0
        test_row_md5_txt_err_cnt = 0
        test_row_md5_oth_err_cnt = 0
        test_row_md5_wav_err_cnt = 0
        test_row_ffp_fs_err_cnt = 0
        test_cnt = 0

        For I As Integer = 0 To test_DataGridView.Rows.Count - 1
            test_ProgressBar.Value = I

            ' This lets the window repaint and handle clicks between folders while the loop runs
            ' on the UI thread.
            Application.DoEvents()

            If sel = 0 _
                    Or (sel = -1 _
                    And test_DataGridView.Rows(I).Cells(0).Value = True) Then

                test_folder(I, msg2)

                ' A non-empty err_list_test after test_folder returns marks the row as failed, and
                ' msg2 is appended to the row's message below it.
                If err_list_test > "" Then

                    ' This method raises only test_row_err_cnt and test_tot_err_cnt. The other
                    ' counters reset above, and test_cnt, are not raised anywhere in this method.
                    test_row_err_cnt += 1
                    test_DataGridView.Rows(I).Cells("test_dgv_msg").Value = _
                        err_list_test & Chr(13) & Chr(10) & msg2

                    test_DataGridView.Rows(I).Cells("test_dgv_folder").Style.BackColor = Color.PeachPuff
                    test_tot_err_cnt += 1
                Else
                    ' Setting Color.Empty clears a highlight left by an earlier run, so only rows
                    ' that fail now stay PeachPuff.
                    test_DataGridView.Rows(I).Cells("test_dgv_folder").Style.BackColor = Color.Empty
                End If
            End If

        Next

        Application.DoEvents()

        msg1 = "Folders Processed: " & Format(test_cnt, "0") & Chr(13) & Chr(10)

        If test_row_fs_err_cnt > 0 Then
            msg1 = msg1 & "Folders with flac/shn error: " & Format(test_row_fs_err_cnt, "0") & Chr(13) & Chr(10)
        End If

        If test_row_ffp_fs_err_cnt > 0 Then
            msg1 = msg1 & "Folders with ffp/st5 error: " & Format(test_row_ffp_fs_err_cnt, "0") & Chr(13) & Chr(10)
        End If

        If test_row_md5_fs_err_cnt > 0 Then
            msg1 = msg1 & "Folders with md5 flac/shn error: " & Format(test_row_md5_fs_err_cnt, "0") & Chr(13) & Chr(10)
        End If

        If test_row_md5_txt_err_cnt > 0 Then
            msg1 = msg1 & "Folders with md5 txt error: " & Format(test_row_md5_txt_err_cnt, "0") & Chr(13) & Chr(10)
        End If

        If test_row_md5_oth_err_cnt > 0 Then
            msg1 = msg1 & "Folders with md5 other error: " & Format(test_row_md5_oth_err_cnt, "0") & Chr(13) & Chr(10)
        End If

        If test_row_md5_wav_err_cnt > 0 Then
            msg1 = msg1 & "Folders with md5 wav error: " & Format(test_row_md5_wav_err_cnt, "0") & Chr(13) & Chr(10)
        End If

        If test_row_err_cnt > 0 Then
            msg1 = msg1 & "Folders with processing error: " & Format(test_row_err_cnt, "0") & Chr(13) & Chr(10)
        End If

        ' Elapsed minutes are shown to one decimal place; for example, 90 seconds prints as 1.5.
        msg1 = msg1 & "Completion time(minutes): " & Format(Now.Subtract(start_time).TotalMinutes, "0.0")

        test_ProgressBar.Value = test_ProgressBar.Maximum

        ' Clearing the grid is offered only when no row failed, so the error messages of failed
        ' rows are not lost.
        If test_tot_err_cnt = 0 Then
            msg1 = msg1 & Chr(13) & Chr(10) & "do you want to clear the grid?"
            ans = MsgBox(msg1, MsgBoxStyle.YesNo)
            If ans = MsgBoxResult.Yes Then
                test_DataGridView.Rows.Clear()
            End If
        Else
            ans = MsgBox(msg1, MsgBoxStyle.OkOnly)
        End If
        Me.BringToFront()
        My.Forms.folder_tab_window.BringToFront()
        test_clear_cancel()
        test_ProgressBar.Value = 0
        ' This option applies to a single run: it is unticked here and the working test boxes
        ' return to the setup defaults. A CheckState of Checked or Indeterminate converts to True,
        ' and Unchecked converts to False.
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
        Me.Cursor = Cursors.Default

    End Sub
End Class
