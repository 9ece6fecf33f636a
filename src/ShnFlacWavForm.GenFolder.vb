' Runs the per-folder pipeline for one grid row: an optional conversion into a .flacf output
' folder, followed by the ffp, st5, md5 and spec checks. The source folder and switches come
' either from the general grid and its checkboxes or, in wav mode, from the wav grid with only the
' spec stage on. The conversion, ffp, st5 and spec stages each start by clearing the shared
' gen_fils table and walking up to four folder levels, handing every file to gen_add_fil_to_tbl
' with a stage tag. The matching gen_file_ routine is then called when the counts and switches
' allow it; the md5 stage has no scan of its own. Between stages, a gen_cancel caption of
' "Canceled" or any text in err_list_gen ends the call before the grid row is updated. The stages
' must keep this order because every later scan reads the folder the conversion writes to.
Imports System.IO

Partial Public Class ShnFlacWavForm
    Inherits Form

    ''' <summary>
    ''' Processes row j. rpt is ByRef: it is cleared here, passed by reference into the stage
    ''' routines and the trailer, and handed back to the caller. Per-row counters and spec strings
    ''' are zeroed first, while gen_tot_err_cnt and gen_cnt are only ever added to, so they
    ''' accumulate across calls.
    ''' </summary>
    Public Sub gen_folder(ByVal j As Integer, ByRef rpt As String, ByVal wav_mode As Integer)
        ' wav_mode is :
        '  0 = general processing
        ' -1 = wav tab processing
        Dim make_flac As Integer = 0
        Dim make_ffp As Integer = 0
        Dim make_md5 As Integer = 0
        Dim make_st5 As Integer = 0
        Dim make_spec As Integer = 0
        Dim to_dir As String
        Dim from_dir As String
        Dim flac_dir As String
        ' Each _kind tag tells a check routine whether it runs for its own switch or as part of a
        ' spec run; the tag is chosen just before each call.
        Dim st5_kind As String = ""
        Dim ffp_kind As String = ""
        Dim md5_kind As String = ""
        Dim len_kind As String = ""

        ' Clearing err_list_gen first matters because a non-empty err_list_gen is what halts every
        ' stage below; a message left from the previous row would stop this row before it starts.
        spec_md5 = ""
        spec_ffp = ""
        spec_st5 = ""
        spec_len = ""
        rpt = ""
        err_list_gen = ""
        last_gen_fils = 0
        gen_fils = Nothing
        ' ReDim gen_fils(max_gen_fils) gives indices 0 to 1000, which is 1001 slots.
        ReDim gen_fils(max_gen_fils)
        ' Zeroing the counters per call means the cells written at the end reflect only what
        ' happened during this row's processing.
        gen_flac_cnt = 0
        gen_md5_cnt = 0
        gen_ffp_cnt = 0
        gen_st5_cnt = 0
        gen_st5_shn_wav_cnt = 0
        gen_spec_cnt = 0
        gen_flac_err_cnt = 0
        gen_md5_err_cnt = 0
        gen_ffp_err_cnt = 0
        gen_st5_err_cnt = 0
        gen_spec_err_cnt = 0
        ' Wav mode forces a spec-only run. With no conversion, flac_dir falls back to the wav
        ' row's own folder, and the ffp, st5 and md5 routines are still reached under the "spec"
        ' tag whenever their other conditions hold, because make_spec is -1.
        If wav_mode = -1 Then
            make_flac = 0
            make_ffp = 0
            make_md5 = 0
            make_st5 = 0
            make_spec = -1
            from_dir = wav_DataGridView.Rows(j).Cells("wav_dgv_from").Value
            to_dir = wav_output_folder.Text
        Else
            ' Each Checked state becomes -1 or 0. For example, ffp ticked and st5 unticked gives
            ' make_ffp = -1 and make_st5 = 0.
            make_flac = CInt(gen_set_flac.Checked)
            make_ffp = CInt(gen_set_ffp.Checked)
            make_md5 = CInt(gen_set_md5.Checked)
            make_st5 = CInt(gen_set_st5.Checked)
            make_spec = CInt(gen_set_spec.Checked)
            from_dir = gen_DataGridView.Rows(j).Cells("gen_dgv_from").Value
            to_dir = gen_output_folder.Text
        End If
        If make_flac = -1 Then
            ' The trailing separator is trimmed so the join below doesn't double it. For example,
            ' "D:\out\" becomes "D:\out", and the folder becomes "D:\out\" plus
            ' get_just_filename(from_dir) plus ".flacf".
            If right_old(to_dir, 1) = "\" Then
                to_dir = Mid(to_dir, 1, Len(to_dir) - 1)
            End If
            flac_dir = to_dir & "\" & get_just_filename(from_dir) & ".flacf"
        Else
            ' Without conversion there is no output folder, so every later scan reads the source
            ' folder in place.
            flac_dir = from_dir
        End If

        ' begin flac processing
        If make_flac = -1 Then
            ' Only the cancel caption is tested here, since err_list_gen was cleared at the top of
            ' this call.
            If gen_cancel.Text = "Canceled" Then
                Exit Sub
            End If
            ' first level
            Try
                ' At the top level, a cancel or error leaves with Exit Sub, and a failure listing
                ' the folder aborts the whole call. The deeper levels below use Exit For instead
                ' and rely on the check after the walk.
                For Each foundFile_1 As String In My.Computer.FileSystem.GetFiles(from_dir)
                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                        Exit Sub
                    End If
                    ' DoEvents lets the form handle clicks between files, which is how the cancel
                    ' button's caption can change while this loop runs; other UI handlers may also
                    ' run mid-scan.
                    Application.DoEvents()
                    gen_add_fil_to_tbl(foundFile_1, "flac")
                Next
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
                Exit Sub
            End Try
            ' second level
            Try
                ' Each nested Try guards one level. Its Exit For leaves only the loop that
                ' directly holds that Try, so an error reading one third-level folder stops the
                ' loop over that parent's remaining third-level folders. The outer loops then
                ' carry on unless their own checks of the cancel caption or err_list_gen stop
                ' them.
                For Each Folder1 As String In My.Computer.FileSystem.GetDirectories(from_dir)
                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                        Exit For
                    End If
                    Application.DoEvents()
                    Try
                        ' files
                        For Each foundFile_2 As String In My.Computer.FileSystem.GetFiles(Folder1)
                            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                Exit For
                            End If
                            Application.DoEvents()
                            gen_add_fil_to_tbl(foundFile_2, "flac")
                        Next
                        ' third level
                        Try
                            For Each Folder2 As String In My.Computer.FileSystem.GetDirectories(Folder1)
                                If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                    Exit For
                                End If
                                Application.DoEvents()
                                Try
                                    ' files
                                    For Each foundFile_3 As String In My.Computer.FileSystem.GetFiles(Folder2)
                                        If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                            Exit For
                                        End If
                                        gen_add_fil_to_tbl(foundFile_3, "flac")
                                    Next
                                    ' forth level
                                    Try
                                        For Each Folder3 As String In My.Computer.FileSystem.GetDirectories(Folder2)
                                            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                Exit For
                                            End If
                                            Application.DoEvents()
                                            Try
                                                ' files
                                                For Each foundFile_4 As String In My.Computer.FileSystem.GetFiles(Folder3)
                                                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                        Exit For
                                                    End If
                                                    Application.DoEvents()
                                                    gen_add_fil_to_tbl(foundFile_4, "flac")
                                                Next
                                                ' fifth level
                                                For Each Folder4 As String In My.Computer.FileSystem.GetDirectories(Folder3)
                                                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                        Exit For
                                                    End If
                                                    Application.DoEvents()
                                                    ' This is called once for each fifth-level folder
                                                    ' the loop reaches; the err_list_gen test at the
                                                    ' head of this loop and of the outer ones decides
                                                    ' whether scanning continues after it.
                                                    set_error_gen("folder has too many subfolder levels - only looking at files in first 4 levels")
                                                Next
                                            Catch ex As Exception
                                                set_error_gen("error: " & ex.Message)
                                                Exit For
                                            End Try
                                        Next
                                    Catch ex As Exception
                                        set_error_gen("error: " & ex.Message)
                                        Exit For
                                    End Try
                                Catch ex As Exception
                                    set_error_gen("error: " & ex.Message)
                                    Exit For
                                End Try
                            Next
                        Catch ex As Exception
                            set_error_gen("error: " & ex.Message)
                            Exit For
                        End Try
                    Catch ex As Exception
                        set_error_gen("error: " & ex.Message)
                        Exit For
                    End Try
                Next
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
                Exit Sub
            End Try
            ' end flac
            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                Exit Sub
            End If
            Application.DoEvents()
        End If

        ' begin flac chk
        If (gen_flac_cnt > 0 Or make_ffp = -1 Or make_st5 = -1 Or make_md5 = -1 Or make_spec = -1) And make_flac = -1 And
        err_list_gen = "" And
        gen_cancel.Text <> "Canceled" _
        Then
            ' gen_flac_cnt was reset to 0 at the start of this call. The output folder is created
            ' when the flac gathering raised it or a later stage scans it, so a source with nothing
            ' to convert and no other stage leaves no empty .flacf folder behind. If creation
            ' fails, the error is recorded and conversion is skipped.
            If Not FileIO.FileSystem.DirectoryExists(flac_dir) Then
                Try
                    ' FileIO.FileSystem.CreateDirectory also creates any missing parent folders,
                    ' so an output path whose parents don't exist yet is built in one call.
                    FileIO.FileSystem.CreateDirectory(flac_dir)
                Catch ex As Exception
                    set_error_gen("error: " & ex.Message)
                End Try
            End If
            If err_list_gen = "" And gen_flac_cnt > 0 Then
                ' gen_file_flac receives both the source folder and the .flacf folder, and gets
                ' rpt by reference so its text goes into this row's report.
                gen_file_flac(rpt, from_dir, flac_dir)
            End If
        End If

        ' begin ffp processing 
        If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
            Exit Sub
        End If
        Application.DoEvents()
        ' The table is emptied before each gather so the next routine sees only files tagged for
        ' its own stage, not entries left from the conversion scan.
        last_gen_fils = 0
        gen_fils = Nothing
        ReDim gen_fils(max_gen_fils)
        ' The ffp scan runs for the ffp switch and also for a spec-only run; in the latter case
        ' the routine is later given the "spec" tag.
        If make_ffp = -1 Or make_spec = -1 Then
            If make_flac = -1 Then
                from_dir = gen_output_folder.Text
            ElseIf wav_mode = -1 Then
                from_dir = wav_DataGridView.Rows(j).Cells("wav_dgv_from").Value
            Else
                from_dir = gen_DataGridView.Rows(j).Cells("gen_dgv_from").Value
            End If

            ' gather files
            If gen_cancel.Text = "Canceled" Then
                Exit Sub
            End If
            ' first level
            Try
                ' Later stages scan flac_dir. That is the conversion's output folder when
                ' conversion is ticked, and the source folder otherwise.
                For Each foundFile_1 As String In My.Computer.FileSystem.GetFiles(flac_dir)
                    ' As in the conversion walk, a cancel or error at the top level leaves the
                    ' whole method at once.
                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                        Exit Sub
                    End If
                    Application.DoEvents()
                    gen_add_fil_to_tbl(foundFile_1, "ffp")
                Next
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
                Exit Sub
            End Try
            ' second level
            Try
                ' This is the same four-level walk as the conversion scan, but over flac_dir and
                ' tagging files "ffp". Depths two to four break out with Exit For, and the check
                ' after the walk ends the call.
                For Each Folder1 As String In My.Computer.FileSystem.GetDirectories(flac_dir)
                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                        Exit For
                    End If
                    Application.DoEvents()
                    Try
                        ' files
                        For Each foundFile_2 As String In My.Computer.FileSystem.GetFiles(Folder1)
                            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                Exit For
                            End If
                            Application.DoEvents()
                            gen_add_fil_to_tbl(foundFile_2, "ffp")
                        Next
                        ' third level
                        Try
                            ' Third-level folders: an exception here is caught one Try out and
                            ' ends only the loop over second-level folders.
                            For Each Folder2 As String In My.Computer.FileSystem.GetDirectories(Folder1)
                                If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                    Exit For
                                End If
                                Application.DoEvents()
                                Try
                                    ' files
                                    For Each foundFile_3 As String In My.Computer.FileSystem.GetFiles(Folder2)
                                        If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                            Exit For
                                        End If
                                        gen_add_fil_to_tbl(foundFile_3, "ffp")
                                    Next
                                    ' forth level
                                    Try
                                        For Each Folder3 As String In My.Computer.FileSystem.GetDirectories(Folder2)
                                            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                Exit For
                                            End If
                                            Application.DoEvents()
                                            Try
                                                ' files
                                                For Each foundFile_4 As String In My.Computer.FileSystem.GetFiles(Folder3)
                                                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                        Exit For
                                                    End If
                                                    Application.DoEvents()
                                                    gen_add_fil_to_tbl(foundFile_4, "ffp")
                                                Next
                                                ' fifth level
                                                For Each Folder4 As String In My.Computer.FileSystem.GetDirectories(Folder3)
                                                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                        Exit For
                                                    End If
                                                    Application.DoEvents()
                                                    set_error_gen("folder has too many subfolder levels - only looking at files in first 4 levels")
                                                Next
                                            Catch ex As Exception
                                                set_error_gen("error: " & ex.Message)
                                                Exit For
                                            End Try
                                        Next
                                    Catch ex As Exception
                                        set_error_gen("error: " & ex.Message)
                                        Exit For
                                    End Try
                                Catch ex As Exception
                                    set_error_gen("error: " & ex.Message)
                                    Exit For
                                End Try
                            Next
                        Catch ex As Exception
                            set_error_gen("error: " & ex.Message)
                            Exit For
                        End Try
                    Catch ex As Exception
                        set_error_gen("error: " & ex.Message)
                        Exit For
                    End Try
                Next
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
                Exit Sub
            End Try
            ' This turns any stop raised inside the nested loops into an exit before gen_file_ffp
            ' can run.
            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                Exit Sub
            End If
            Application.DoEvents()
        End If

        ' begin ffp chk
        If gen_ffp_cnt > 0 And (make_ffp = -1 Or make_spec = -1) And
        err_list_gen = "" And
        gen_cancel.Text <> "Canceled" _
        Then
            ' ffp takes priority over spec: with both ticked the tag is "ffp", and with only spec
            ' ticked it is "spec".
            If make_ffp = -1 Then
                ffp_kind = "ffp"
            Else
                ffp_kind = "spec"
            End If
            gen_file_ffp(rpt, flac_dir, ffp_kind)

        End If

        ' begin st5 processing 
        If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
            Exit Sub
        End If
        Application.DoEvents()
        ' Cleared again so the st5 routine sees only files tagged "st5", not the ffp gather's
        ' entries.
        last_gen_fils = 0
        gen_fils = Nothing
        ReDim gen_fils(max_gen_fils)
        ' The st5 scan runs for its own switch or for spec, mirroring the ffp stage.
        If make_st5 = -1 Or make_spec = -1 Then
            If make_flac = -1 Then
                from_dir = gen_output_folder.Text
            ElseIf wav_mode = -1 Then
                from_dir = wav_DataGridView.Rows(j).Cells("wav_dgv_from").Value
            Else
                from_dir = gen_DataGridView.Rows(j).Cells("gen_dgv_from").Value
            End If
            ' gather files
            If gen_cancel.Text = "Canceled" Then
                Exit Sub
            End If
            ' first level
            Try
                ' The st5 walk covers the same folder and depth limits as the ffp walk; only the
                ' tag passed to gen_add_fil_to_tbl differs.
                For Each foundFile_1 As String In My.Computer.FileSystem.GetFiles(flac_dir)
                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                        Exit Sub
                    End If
                    Application.DoEvents()
                    gen_add_fil_to_tbl(foundFile_1, "st5")
                Next
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
                Exit Sub
            End Try
            ' second level
            Try
                For Each Folder1 As String In My.Computer.FileSystem.GetDirectories(flac_dir)
                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                        Exit For
                    End If
                    Application.DoEvents()
                    Try
                        ' files
                        For Each foundFile_2 As String In My.Computer.FileSystem.GetFiles(Folder1)
                            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                Exit For
                            End If
                            Application.DoEvents()
                            gen_add_fil_to_tbl(foundFile_2, "st5")
                        Next
                        ' third level
                        Try
                            ' Failures at this depth end the loop over sibling third-level
                            ' folders; the check after the walk then ends the call.
                            For Each Folder2 As String In My.Computer.FileSystem.GetDirectories(Folder1)
                                If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                    Exit For
                                End If
                                Application.DoEvents()
                                Try
                                    ' files
                                    For Each foundFile_3 As String In My.Computer.FileSystem.GetFiles(Folder2)
                                        If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                            Exit For
                                        End If
                                        gen_add_fil_to_tbl(foundFile_3, "st5")
                                    Next
                                    ' forth level
                                    Try
                                        For Each Folder3 As String In My.Computer.FileSystem.GetDirectories(Folder2)
                                            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                Exit For
                                            End If
                                            Application.DoEvents()
                                            Try
                                                ' files
                                                For Each foundFile_4 As String In My.Computer.FileSystem.GetFiles(Folder3)
                                                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                        Exit For
                                                    End If
                                                    Application.DoEvents()
                                                    gen_add_fil_to_tbl(foundFile_4, "st5")
                                                Next
                                                ' fifth level
                                                For Each Folder4 As String In My.Computer.FileSystem.GetDirectories(Folder3)
                                                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                        Exit For
                                                    End If
                                                    Application.DoEvents()
                                                    set_error_gen("folder has too many subfolder levels - only looking at files in first 4 levels")
                                                Next
                                            Catch ex As Exception
                                                set_error_gen("error: " & ex.Message)
                                                Exit For
                                            End Try
                                        Next
                                    Catch ex As Exception
                                        set_error_gen("error: " & ex.Message)
                                        Exit For
                                    End Try
                                Catch ex As Exception
                                    set_error_gen("error: " & ex.Message)
                                    Exit For
                                End Try
                            Next
                        Catch ex As Exception
                            set_error_gen("error: " & ex.Message)
                            Exit For
                        End Try
                    Catch ex As Exception
                        set_error_gen("error: " & ex.Message)
                        Exit For
                    End Try
                Next
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
                Exit Sub
            End Try
            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                Exit Sub
            End If
            Application.DoEvents()
        End If

        ' begin st5 chk
        If (gen_st5_cnt > 0 And make_st5 = -1 _
        Or gen_st5_shn_wav_cnt > 0 And make_spec = -1) And
        err_list_gen = "" And
        gen_cancel.Text <> "Canceled" _
        Then
            ' st5 takes priority over spec when both are ticked, matching the ffp tag choice.
            If make_st5 = -1 Then
                st5_kind = "st5"
            Else
                st5_kind = "spec"
            End If
            gen_file_st5(rpt, flac_dir, st5_kind)
        End If

        ' begin md5 chk
        If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
            Exit Sub
        End If
        Application.DoEvents()
        ' Unlike the other checks, md5 needs no count and no scan of its own: it runs whenever md5
        ' or spec is ticked. gen_fils still holds whatever the st5 gather put in it, or nothing if
        ' that scan was skipped, because the next reset comes after this call.
        If (make_md5 = -1 Or make_spec = -1) And
        err_list_gen = "" And
        gen_cancel.Text <> "Canceled" _
        Then
            ' md5 takes priority over spec when both are ticked, as for ffp and st5.
            If make_md5 = -1 Then
                md5_kind = "md5"
            Else
                md5_kind = "spec"
            End If
            gen_file_md5(rpt, flac_dir, md5_kind)
        End If

        ' begin spec processing
        If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
            Exit Sub
        End If
        Application.DoEvents()
        ' Cleared so the spec gather starts from an empty table rather than the st5 entries.
        last_gen_fils = 0
        gen_fils = Nothing
        ReDim gen_fils(max_gen_fils)
        If make_spec = -1 Then
            If make_flac = -1 Then
                from_dir = gen_output_folder.Text
            ElseIf wav_mode = -1 Then
                from_dir = wav_DataGridView.Rows(j).Cells("wav_dgv_from").Value
            Else
                from_dir = gen_DataGridView.Rows(j).Cells("gen_dgv_from").Value
            End If

            If gen_cancel.Text = "Canceled" Then
                Exit Sub
            End If
            ' first level
            Try
                ' The spec walk tags files "spec" and follows the same four-level limit and exit
                ' rules as the earlier scans.
                For Each foundFile_1 As String In My.Computer.FileSystem.GetFiles(flac_dir)
                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                        Exit Sub
                    End If
                    Application.DoEvents()
                    gen_add_fil_to_tbl(foundFile_1, "spec")
                Next
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
                Exit Sub
            End Try
            ' second level
            Try
                For Each Folder1 As String In My.Computer.FileSystem.GetDirectories(flac_dir)
                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                        Exit For
                    End If
                    Application.DoEvents()
                    Try
                        ' files
                        For Each foundFile_2 As String In My.Computer.FileSystem.GetFiles(Folder1)
                            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                Exit For
                            End If
                            Application.DoEvents()
                            gen_add_fil_to_tbl(foundFile_2, "spec")
                        Next
                        ' third level
                        Try
                            For Each Folder2 As String In My.Computer.FileSystem.GetDirectories(Folder1)
                                If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                    Exit For
                                End If
                                Application.DoEvents()
                                Try
                                    ' files
                                    For Each foundFile_3 As String In My.Computer.FileSystem.GetFiles(Folder2)
                                        If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                            Exit For
                                        End If
                                        gen_add_fil_to_tbl(foundFile_3, "spec")
                                    Next
                                    ' forth level
                                    Try
                                        ' Fourth-level folders: their files are the deepest ones
                                        ' collected, and anything beneath them only triggers the
                                        ' depth error.
                                        For Each Folder3 As String In My.Computer.FileSystem.GetDirectories(Folder2)
                                            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                Exit For
                                            End If
                                            Application.DoEvents()
                                            Try
                                                ' files
                                                For Each foundFile_4 As String In My.Computer.FileSystem.GetFiles(Folder3)
                                                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                        Exit For
                                                    End If
                                                    Application.DoEvents()
                                                    gen_add_fil_to_tbl(foundFile_4, "spec")
                                                Next
                                                ' fifth level
                                                For Each Folder4 As String In My.Computer.FileSystem.GetDirectories(Folder3)
                                                    If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                                                        Exit For
                                                    End If
                                                    Application.DoEvents()
                                                    set_error_gen("folder has too many subfolder levels - only looking at files in first 4 levels")
                                                Next
                                            Catch ex As Exception
                                                set_error_gen("error: " & ex.Message)
                                                Exit For
                                            End Try
                                        Next
                                    Catch ex As Exception
                                        set_error_gen("error: " & ex.Message)
                                        Exit For
                                    End Try
                                Catch ex As Exception
                                    set_error_gen("error: " & ex.Message)
                                    Exit For
                                End Try
                            Next
                        Catch ex As Exception
                            set_error_gen("error: " & ex.Message)
                            Exit For
                        End Try
                    Catch ex As Exception
                        set_error_gen("error: " & ex.Message)
                        Exit For
                    End Try
                Next
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
                Exit Sub
            End Try
            ' end spec
            If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
                Exit Sub
            End If
            Application.DoEvents()
        End If
        ' begin spec chk
        If make_spec = -1 And
        err_list_gen = "" And
        gen_cancel.Text <> "Canceled" _
        Then
            gen_file_spec(rpt, flac_dir, len_kind)
        End If

        ' end testing
        If gen_cancel.Text = "Canceled" Or err_list_gen > "" Then
            Exit Sub
        End If
        Application.DoEvents()

        ' convert test counts to display string
        add_trailer_to_rpt(rpt)
        If wav_mode = -1 Then
            ' handle wav spec tab
            wav_DataGridView.Rows(j).Cells("wav_dgv_spec_cnt").Value = fmt_test_cell(gen_spec_cnt, gen_spec_err_cnt)
            ' PeachPuff marks a column with errors, and Color.Empty clears a mark left by an
            ' earlier run, so re-running a row shows only its latest result. gen_tot_err_cnt grows
            ' by one per marked column, not per failed file.
            If gen_spec_err_cnt > 0 Then
                wav_DataGridView.Rows(j).Cells("wav_dgv_spec_cnt").Style.BackColor = Color.PeachPuff
                gen_tot_err_cnt = gen_tot_err_cnt + 1
            Else
                wav_DataGridView.Rows(j).Cells("wav_dgv_spec_cnt").Style.BackColor = Color.Empty
            End If
        Else
            ' done at this time, insert to general grid
            gen_DataGridView.Rows(j).Cells("gen_dgv_flac_cnt").Value = fmt_test_cell(gen_flac_cnt, gen_flac_err_cnt)
            gen_DataGridView.Rows(j).Cells("gen_dgv_ffp_cnt").Value = fmt_test_cell(gen_ffp_cnt, gen_ffp_err_cnt)
            gen_DataGridView.Rows(j).Cells("gen_dgv_md5_cnt").Value = fmt_test_cell(gen_md5_cnt, gen_md5_err_cnt)
            gen_DataGridView.Rows(j).Cells("gen_dgv_st5_cnt").Value = fmt_test_cell(gen_st5_cnt, gen_st5_err_cnt)
            gen_DataGridView.Rows(j).Cells("gen_dgv_spec_cnt").Value = fmt_test_cell(gen_spec_cnt, gen_spec_err_cnt)
            gen_DataGridView.Rows(j).Cells("gen_dgv_msg").Value = rpt
            ' In general mode up to five columns can be marked, so one row can add as much as 5 to
            ' gen_tot_err_cnt; for example, ffp and md5 errors together add 2.
            If gen_flac_err_cnt > 0 Then
                gen_DataGridView.Rows(j).Cells("gen_dgv_flac_cnt").Style.BackColor = Color.PeachPuff
                gen_tot_err_cnt = gen_tot_err_cnt + 1
            Else
                gen_DataGridView.Rows(j).Cells("gen_dgv_flac_cnt").Style.BackColor = Color.Empty
            End If
            If gen_ffp_err_cnt > 0 Then
                gen_DataGridView.Rows(j).Cells("gen_dgv_ffp_cnt").Style.BackColor = Color.PeachPuff
                gen_tot_err_cnt = gen_tot_err_cnt + 1
            Else
                gen_DataGridView.Rows(j).Cells("gen_dgv_ffp_cnt").Style.BackColor = Color.Empty
            End If
            If gen_md5_err_cnt > 0 Then
                gen_DataGridView.Rows(j).Cells("gen_dgv_md5_cnt").Style.BackColor = Color.PeachPuff
                gen_tot_err_cnt = gen_tot_err_cnt + 1
            Else
                gen_DataGridView.Rows(j).Cells("gen_dgv_md5_cnt").Style.BackColor = Color.Empty
            End If
            If gen_st5_err_cnt > 0 Then
                gen_DataGridView.Rows(j).Cells("gen_dgv_st5_cnt").Style.BackColor = Color.PeachPuff
                gen_tot_err_cnt = gen_tot_err_cnt + 1
            Else
                gen_DataGridView.Rows(j).Cells("gen_dgv_st5_cnt").Style.BackColor = Color.Empty
            End If
            If gen_spec_err_cnt > 0 Then
                gen_DataGridView.Rows(j).Cells("gen_dgv_spec_cnt").Style.BackColor = Color.PeachPuff
                gen_tot_err_cnt = gen_tot_err_cnt + 1
            Else
                gen_DataGridView.Rows(j).Cells("gen_dgv_spec_cnt").Style.BackColor = Color.Empty
            End If
        End If
        ' This line is only reached on a full pass, and any early exit above skips it, so gen_cnt
        ' counts rows completed rather than rows attempted.
        gen_cnt = gen_cnt + 1
    End Sub

End Class
