Imports System.IO

Partial Public Class ShnFlacWavForm
    Inherits Form

    ''' <summary>
    ''' Verifies the audio files listed in checksum files in up to three passes and appends one
    ''' report line per listed entry to rpt. The passes are ffp/fp/txt/md5 fingerprint files, st5
    ''' files, and txt files accepted by is_mcs_gen_file. All three passes share one table of
    ''' checksums seen during this call, so a digest already verified in an earlier pass or file is
    ''' reported as skipped rather than rechecked in the st5 and mycs passes. The call ends by
    ''' adding the table's totals to test_ffp_fs_cnt and test_ffp_fs_err_cnt.
    ''' </summary>
    Sub test_file_ffp(ByRef rpt As String)
        Dim ffp_md5 As String = ""
        Dim ffp_line_fn As String = ""
        Dim ffp_mycs_in_ffp_flag As String = ""
        Dim t_fn As String = ""
        ' Result of the most recent check: -1 when the tool's digest equalled the listed one, 0
        ' when it did not or the folder was missing. It decides whether a table entry is marked
        ' verified.
        Dim md5_skip_flag As Integer
        Dim line_data As String
        Dim shn_file_folder As String = ""
        Dim shn_file_fn_only As String = ""
        Dim file_ext As String
        Dim index1 As Integer

        Dim index4 As Integer
        ' Table of every checksum seen during this call, filled from index 1 (index 0 is never
        ' used). fs_cksum_match holds 0 once that digest has been verified and -1 while it has
        ' only failed. So 0 means "done, skip it", which is the reverse of a usual match flag.
        Dim fs_cksum(1000) As String
        Dim fs_cksum_match(1000) As Integer
        Dim fs_fn(1000) As String
        Dim fs_ffp_mycs_in_ffp(1000) As String
        ' Entries parsed from the checksum file currently being read, also filled from index 1.
        ' They are cleared with ReDim before each file, while the fs_ arrays above persist for the
        ' whole call.
        Dim ffp_cksum(1000) As String
        Dim ffp_fn(1000) As String
        Dim ffp_ffp_mycs_in_ffp(1000) As String
        Dim ffp_cksum_cnt As Integer
        Dim index_fs As Integer
        Dim fs_cksum_cnt As Integer
        Dim index_ffp As Integer
        ' The shared table starts empty on every call, so skipping only applies to files within
        ' this one run.
        fs_cksum_cnt = 0

        ' First pass: fingerprint files. It runs when its own checkbox is ticked or when test_all
        ' is set.
        If test_ffp.Checked = True Or test_all = True Then

            For index4 = 1 To last_fils

                ' The cancel button's caption or a non-empty err_list_test stops the whole routine
                ' at the next file. It returns before the final tally at the bottom.
                If test_cancel.Text = "Canceled" Or err_list_test > "" Then
                    Exit Sub
                End If
                ' test_curr_folder.Text is more than a display value: it is later used as the
                ' working directory, so relative names in the checksum file resolve against the
                ' checksum file's own folder.
                test_curr_folder.Text = get_parent_folder(fils(index4))
                test_curr_file.Text = get_just_filename(fils(index4))

                ' Lets the form repaint and process a Cancel click between files, since all this
                ' work runs on the UI thread.
                Application.DoEvents()
                file_ext = get_file_extension(fils(index4))

                ' Only these four extensions are read in this pass; everything else is passed over
                ' silently.
                Select Case file_ext
                    Case "ffp", "fp", "txt", "md5"
                    Case Else
                        Continue For
                End Select

                ' Generic .txt and .md5 files count as fingerprint lists only when their name
                ' contains "fingerprint" or "ffp". For example, "disc1_ffp.txt" is read, while
                ' "info.txt" is skipped.
                If file_ext = "txt" Or file_ext = "md5" Then
                    index1 = InStr(1, test_curr_file.Text, "fingerprint")
                    If index1 = 0 Then
                        index1 = InStr(1, test_curr_file.Text, "ffp")
                        If index1 = 0 Then Continue For
                    End If
                End If

                ' Start a fresh per-file list. ffp_cksum_cnt resetting to 0 is what makes the
                ' stale contents irrelevant.
                ReDim ffp_cksum(1000)
                ReDim ffp_fn(1000)
                ReDim ffp_ffp_mycs_in_ffp(1000)
                ffp_cksum_cnt = 0

                Try
                    ' The Using block closes the reader even when parse_line or the limit check
                    ' leaves the loop early.
                    Using sr_ffp_file As StreamReader = New StreamReader(fils(index4))
                    Do While sr_ffp_file.EndOfStream = False
                        line_data = sr_ffp_file.ReadLine
                        'ffp_mycs_in_ffp_flag is set to f or s if this line was generated before --flac-mycs was implemented
                        parse_line(line_data, ffp_md5, ffp_line_fn, ffp_mycs_in_ffp_flag)

                        ' parse_line writes its three results through ByRef arguments. A line it
                        ' leaves with an empty digest, such as a blank or comment line, adds no
                        ' entry.
                        If ffp_md5 > "" Then
                            ffp_cksum_cnt = ffp_cksum_cnt + 1
                            ' The check runs after the increment, so the 1000th digest aborts. At
                            ' most 999 entries (indexes 1..999) are ever stored, and that aborts
                            ' the whole routine, not just this file.
                            If ffp_cksum_cnt = 1000 Then
                                set_error("ffp file has too many checksums in it")
                                Exit Sub
                            End If
                            ffp_cksum(ffp_cksum_cnt) = ffp_md5
                            ffp_fn(ffp_cksum_cnt) = ffp_line_fn
                            ffp_ffp_mycs_in_ffp(ffp_cksum_cnt) = ffp_mycs_in_ffp_flag
                        End If

                    Loop
                    End Using

                Catch ex As Exception
                    ' An unreadable file is reported through set_error, and Exit For leaves the
                    ' file loop of this pass only. Later passes still start and make their own
                    ' cancel/error check.
                    set_error("error: " & ex.Message)
                    Exit For
                End Try

                ' The labels are refreshed with the same values as before reading, restoring them
                ' before results are appended under the header.
                test_curr_folder.Text = get_parent_folder(fils(index4))
                test_curr_file.Text = get_just_filename(fils(index4))

                Application.DoEvents()
                ' Every file that gets this far receives a header in the report, even if it
                ' yielded no checksums.
                add_header_to_rpt(rpt, fils(index4))

                ' In this pass every listed name is checked with metaflac, whatever its extension.
                ' There is no flac/wav/shn dispatch as in the later passes.
                For index_ffp = 1 To ffp_cksum_cnt
                    Try
                        Dim ps As New Process
                        ps.StartInfo.CreateNoWindow = True
                        ps.StartInfo.RedirectStandardInput = True
                        ps.StartInfo.UseShellExecute = False
                        ps.StartInfo.RedirectStandardOutput = True
                        ps.StartInfo.RedirectStandardError = True
                        ' The tool is run from work_folder with the checksum file's folder as
                        ' working directory. Embedded double quotes are removed from the listed
                        ' name before it is wrapped in qt, so a name cannot break out of its own
                        ' argument.
                        ps.StartInfo.FileName = work_folder & "\metaflac.exe"
                        ps.StartInfo.WorkingDirectory = test_curr_folder.Text
                        ps.StartInfo.Arguments = qt & Replace(ffp_fn(index_ffp), """", "") & qt & " --show-md5sum"
                        ps.Start()
                        ' Both redirected streams are read to the end before waiting, so the
                        ' checks below see the tool's complete output.
                        Dim out_data As String = ps.StandardOutput.ReadToEnd
                        Dim err_data As String = ps.StandardError.ReadToEnd
                        ps.WaitForExit()
                        ps.Close()

                        ' Next, the first 32 characters of metaflac's standard output (the length
                        ' of a hex MD5 digest) are compared with the listed digest as plain
                        ' strings.
                        Application.DoEvents()
                        'check result of the flac command
                        If Mid(out_data, 1, 32) = ffp_cksum(index_ffp) Then
                            rpt = rpt & ffp_fn(index_ffp) & ": ok" & vbNewLine
                            ' Flag the entry as verified for the table update below.
                            md5_skip_flag = -1
                        Else
                            md5_skip_flag = 0
                            ' Failure wording is chosen from stderr. No stderr means metaflac ran
                            ' and printed a different digest. ERROR_OPENING_FILE means the name
                            ' could not be opened. Anything else is copied into the report as-is.
                            If err_data = "" Then
                                rpt = rpt & ffp_fn(index_ffp) & ": checksum did not match" & vbNewLine
                            ElseIf InStr(1, err_data, "ERROR_OPENING_FILE") > 0 Then
                                rpt = rpt & ffp_fn(index_ffp) & ": file not found" & vbNewLine
                            Else
                                rpt = rpt & ffp_fn(index_ffp) & ": " & err_data & vbNewLine
                            End If
                        End If

                        ' Look the digest up in the shared table. If it is already verified (match
                        ' 0), leave it alone. If it is unverified and this check passed, mark it
                        ' verified. A failed recheck never turns a verified entry back to -1.
                        For index_fs = 1 To fs_cksum_cnt
                            If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                                If fs_cksum_match(index_fs) = 0 Then
                                    Exit For
                                End If
                                If md5_skip_flag = -1 Then
                                    fs_cksum_match(index_fs) = 0
                                End If
                                Exit For
                            End If
                        Next index_fs

                        ' After an Exit For, index_fs still points at the found entry, so this is
                        ' true and no duplicate is added. If the loop ran out, index_fs is
                        ' fs_cksum_cnt + 1, an unfilled slot: with 3 entries it points at slot 4,
                        ' holding Nothing, which never equals a non-empty digest.
                        If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                            Continue For
                        End If

                        ' A digest not yet in the table is appended, carrying its listed name and
                        ' its f/s flag along.
                        fs_cksum_cnt = fs_cksum_cnt + 1
                        ' Same post-increment limit as for each file: at most 999 table entries.
                        ' Reaching 1000 ends the routine before the tally.
                        If fs_cksum_cnt = 1000 Then
                            set_error("folder has too many ffp checksums in it")
                            Exit Sub
                        End If
                        fs_cksum(fs_cksum_cnt) = ffp_cksum(index_ffp)
                        fs_fn(fs_cksum_cnt) = ffp_fn(index_ffp)
                        fs_ffp_mycs_in_ffp(fs_cksum_cnt) = ffp_ffp_mycs_in_ffp(index_ffp)
                        ' A new entry starts verified (0) if this check passed, otherwise
                        ' unverified (-1).
                        If md5_skip_flag = -1 Then
                            fs_cksum_match(fs_cksum_cnt) = 0
                        Else
                            fs_cksum_match(fs_cksum_cnt) = -1
                        End If
                    Catch ex As Exception
                        ' An exception while starting or reading the tool abandons the remaining
                        ' checksums of this file. The outer loop then moves on to the next
                        ' checksum file.
                        set_error("error: " & ex.Message)
                        Exit For
                    End Try
                Next


                Application.DoEvents()
            Next
        End If


        ' Second pass: st5 files. Unlike the first pass, it skips digests already verified and
        ' chooses the tool by the listed file's extension.
        If test_st5.Checked = True Or test_all = True Then
            For index4 = 1 To last_fils

                If test_cancel.Text = "Canceled" Or err_list_test > "" Then
                    Exit Sub
                End If
                test_curr_folder.Text = get_parent_folder(fils(index4))
                test_curr_file.Text = get_just_filename(fils(index4))

                ' Keep the checksum file's name so the label can show "st5 name - audio name"
                ' while shntool runs.
                t_fn = test_curr_file.Text
                Application.DoEvents()


                file_ext = get_file_extension(fils(index4))
                Select Case file_ext
                    Case "st5"
                    Case Else
                        Continue For
                End Select

                ' Reset the per-file list exactly as in the first pass.
                ReDim ffp_cksum(1000)
                ReDim ffp_fn(1000)
                ReDim ffp_ffp_mycs_in_ffp(1000)
                ffp_cksum_cnt = 0

                Try
                    Using sr_ffp_file As StreamReader = New StreamReader(fils(index4))
                    Do While sr_ffp_file.EndOfStream = False
                        line_data = sr_ffp_file.ReadLine
                        'ffp_mycs_in_ffp_flag is set to f or s if this line was generated before --flac-mycs was implemented
                        parse_line(line_data, ffp_md5, ffp_line_fn, ffp_mycs_in_ffp_flag)

                        If ffp_md5 > "" Then
                            ffp_cksum_cnt = ffp_cksum_cnt + 1
                            If ffp_cksum_cnt = 1000 Then
                                set_error("ffp file has too many checksums in it")
                                Exit Sub
                            End If
                            ffp_cksum(ffp_cksum_cnt) = ffp_md5
                            ffp_fn(ffp_cksum_cnt) = ffp_line_fn
                            ffp_ffp_mycs_in_ffp(ffp_cksum_cnt) = ffp_mycs_in_ffp_flag
                        End If

                    Loop
                    End Using

                Catch ex As Exception
                    set_error("error: " & ex.Message)
                    Exit For
                End Try

                Application.DoEvents()
                add_header_to_rpt(rpt, fils(index4))
                ' The table is searched first. index_fs is left on the matching entry or one past
                ' the end, as described for the first pass.
                For index_ffp = 1 To ffp_cksum_cnt
                    For index_fs = 1 To fs_cksum_cnt
                        If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                            Exit For
                        End If
                    Next
                    ' Skip only when the digest is in the table and already verified. Both
                    ' operands of And are evaluated, but index_fs never exceeds fs_cksum_cnt + 1,
                    ' which is at most 1000 and inside the arrays.
                    If ffp_cksum(index_ffp) = fs_cksum(index_fs) And fs_cksum_match(index_fs) = 0 Then
                        rpt = rpt & ffp_fn(index_ffp) & ": skipped" & vbNewLine
                        Continue For
                    End If

                    ' Tool choice is by the listed name's extension. Names with any other
                    ' extension produce no report line and no table entry.
                    file_ext = get_file_extension(ffp_fn(index_ffp))
                    Select Case file_ext
                        Case "flac"
                            Try
                                Dim ps As New Process
                                ps.StartInfo.CreateNoWindow = True
                                ps.StartInfo.RedirectStandardInput = True
                                ps.StartInfo.UseShellExecute = False
                                ps.StartInfo.RedirectStandardOutput = True
                                ps.StartInfo.RedirectStandardError = True
                                ' Same metaflac call as the first pass, run in the st5 file's
                                ' folder.
                                ps.StartInfo.FileName = work_folder & "\metaflac.exe"
                                ps.StartInfo.WorkingDirectory = test_curr_folder.Text
                                ps.StartInfo.Arguments = qt & Replace(ffp_fn(index_ffp), """", "") & qt & " --show-md5sum"
                                ps.Start()
                                Dim out_data As String = ps.StandardOutput.ReadToEnd
                                Dim err_data As String = ps.StandardError.ReadToEnd
                                ps.WaitForExit()
                                ps.Close()
                                Application.DoEvents()
                                'check result of the flac command
                                If Mid(out_data, 1, 32) = ffp_cksum(index_ffp) Then
                                    rpt = rpt & ffp_fn(index_ffp) & ": ok" & vbNewLine
                                    md5_skip_flag = -1
                                Else
                                    md5_skip_flag = 0
                                    If err_data = "" Then
                                        rpt = rpt & ffp_fn(index_ffp) & ": checksum did not match" & vbNewLine
                                    ElseIf InStr(1, err_data, "ERROR_OPENING_FILE") > 0 Then
                                        rpt = rpt & ffp_fn(index_ffp) & ": file not found" & vbNewLine
                                    Else
                                        rpt = rpt & ffp_fn(index_ffp) & ": " & err_data & vbNewLine
                                    End If
                                End If

                                ' Table lookup and update identical to the first pass: a verified
                                ' entry is left alone, and an unverified one becomes verified on
                                ' success.
                                For index_fs = 1 To fs_cksum_cnt
                                    If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                                        If fs_cksum_match(index_fs) = 0 Then
                                            Exit For
                                        End If
                                        If md5_skip_flag = -1 Then
                                            fs_cksum_match(index_fs) = 0
                                        End If
                                        Exit For
                                    End If
                                Next index_fs

                                ' A digest already in the table is not appended a second time.
                                If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                                    Continue For
                                End If

                                ' Append the new digest, subject to the same 999-entry ceiling.
                                fs_cksum_cnt = fs_cksum_cnt + 1
                                If fs_cksum_cnt = 1000 Then
                                    set_error("folder has too many ffp checksums in it")
                                    Exit Sub
                                End If
                                fs_cksum(fs_cksum_cnt) = ffp_cksum(index_ffp)
                                fs_fn(fs_cksum_cnt) = ffp_fn(index_ffp)
                                fs_ffp_mycs_in_ffp(fs_cksum_cnt) = ffp_ffp_mycs_in_ffp(index_ffp)
                                If md5_skip_flag = -1 Then
                                    fs_cksum_match(fs_cksum_cnt) = 0
                                Else
                                    fs_cksum_match(fs_cksum_cnt) = -1
                                End If
                            Catch ex As Exception
                                set_error("error: " & ex.Message)
                                Exit For
                            End Try
                        ' Lossless shn and wav files are checked with shntool instead of metaflac.
                        Case "wav", "shn"


                            ' Testing a shn or wav file
                            index1 = InStrRev(ffp_fn(index_ffp), "\")
                            ' Split the listed name at its last backslash into a subfolder of the
                            ' checksum file's folder and a bare file name. For example,
                            ' "d1\t01.shn" gives index1 = 3, folder = current folder & "\d1", and
                            ' name "t01.shn". A backslash only at position 1 counts as no
                            ' subfolder.
                            If index1 > 1 Then
                                shn_file_folder = test_curr_folder.Text & "\" & Mid(ffp_fn(index_ffp), 1, index1 - 1)
                                shn_file_fn_only = Mid(ffp_fn(index_ffp), index1 + 1, Len(ffp_fn(index_ffp)) - index1)
                            Else
                                shn_file_folder = test_curr_folder.Text
                                shn_file_fn_only = ffp_fn(index_ffp)
                            End If
                            Try
                                ' Only the folder's existence is tested here. A missing file
                                ' inside an existing folder is detected later from shntool's
                                ' stderr.
                                If My.Computer.FileSystem.DirectoryExists(shn_file_folder) = False Then
                                    rpt = rpt & ffp_fn(index_ffp) & ": file does not exist" & vbNewLine
                                    ' A missing folder counts as a failed check, so the table
                                    ' update below still records the digest as unverified.
                                    md5_skip_flag = 0
                                Else

                                    ' Shows which audio file is being hashed, since shntool can
                                    ' take noticeably longer than metaflac.
                                    test_curr_file.Text = t_fn & " - " & shn_file_fn_only

                                    Dim ps As New Process
                                    ps.StartInfo.CreateNoWindow = True
                                    ps.StartInfo.RedirectStandardInput = True
                                    ps.StartInfo.UseShellExecute = False
                                    ps.StartInfo.RedirectStandardOutput = True
                                    ps.StartInfo.RedirectStandardError = True
                                    ' shntool runs with its working directory set to the audio
                                    ' file's own folder, so it is given just the bare name, with
                                    ' embedded quotes removed.
                                    ps.StartInfo.FileName = work_folder & "\shntool.exe"
                                    ps.StartInfo.WorkingDirectory = shn_file_folder
                                    ps.StartInfo.Arguments = " hash " & qt & Replace(shn_file_fn_only, """", "") & qt
                                    ps.Start()
                                    Dim out_data As String = ps.StandardOutput.ReadToEnd
                                    Dim err_data As String = ps.StandardError.ReadToEnd
                                    ps.WaitForExit()
                                    ps.Close()

                                    Application.DoEvents()
                                    ' As with metaflac, only the leading 32 characters of standard
                                    ' output are compared with the listed digest.
                                    If Mid(out_data, 1, 32) = ffp_cksum(index_ffp) Then
                                        rpt = rpt & ffp_fn(index_ffp) & ": ok" & vbNewLine
                                        md5_skip_flag = -1
                                    Else
                                        md5_skip_flag = 0
                                        ' The failure wording depends on stderr. If the two
                                        ' characters starting four from the end read "ok", shntool
                                        ' finished normally and the digest differs. For example,
                                        ' stderr ending in "ok" plus a CR/LF passes this test. The
                                        ' "non-existent file" warning means the file is missing.
                                        If Len(err_data) > 3 AndAlso LCase(Mid(err_data, Len(err_data) - 3, 2)) = "ok" Then
                                            rpt = rpt & ffp_fn(index_ffp) & ": checksum did not match" & vbNewLine
                                        ElseIf InStr(1, err_data, "warning: cannot open non-existent file") > 0 Then
                                            rpt = rpt & ffp_fn(index_ffp) & ": file not found" & vbNewLine
                                        Else
                                            ' Other stderr text is appended as shntool wrote it,
                                            ' with no vbNewLine added after it.
                                            rpt = rpt & ffp_fn(index_ffp) & ": " & err_data
                                        End If
                                    End If
                                End If

                                ' Table lookup and update as in the flac branch. This also runs
                                ' after the missing-folder case, which leaves md5_skip_flag at 0.
                                For index_fs = 1 To fs_cksum_cnt
                                    If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                                        If fs_cksum_match(index_fs) = 0 Then
                                            Exit For
                                        End If
                                        If md5_skip_flag = -1 Then
                                            fs_cksum_match(index_fs) = 0
                                        End If
                                        Exit For
                                    End If
                                Next

                                ' A digest already present is not appended again.
                                If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                                    Continue For
                                End If

                                ' Append the new digest under the same ceiling and with the same
                                ' verified/unverified rule as the flac branch.
                                fs_cksum_cnt = fs_cksum_cnt + 1
                                If fs_cksum_cnt = 1000 Then
                                    set_error("folder has too many ffp checksums in it")
                                    Exit Sub
                                End If
                                fs_cksum(fs_cksum_cnt) = ffp_cksum(index_ffp)
                                fs_fn(fs_cksum_cnt) = ffp_fn(index_ffp)
                                fs_ffp_mycs_in_ffp(fs_cksum_cnt) = ffp_ffp_mycs_in_ffp(index_ffp)
                                If md5_skip_flag = -1 Then
                                    fs_cksum_match(fs_cksum_cnt) = 0
                                Else
                                    fs_cksum_match(fs_cksum_cnt) = -1
                                End If
                            Catch ex As Exception
                                set_error("error: " & ex.Message)
                                Exit For
                            End Try
                    End Select
                Next

                ' Yield to the UI once per st5 file.
                Application.DoEvents()
            Next
        End If

        ' Third pass: txt files accepted by is_mcs_gen_file. Only their lines flagged "f" or "s"
        ' by parse_line are checked.
        If test_mycs_ffp.Checked = True Or test_all = True Then
            For index4 = 1 To last_fils

                If test_cancel.Text = "Canceled" Or err_list_test > "" Then
                    Exit Sub
                End If

                file_ext = get_file_extension(fils(index4))
                Select Case file_ext
                    Case "txt"
                        ' A .txt file is taken only when is_mcs_gen_file returns -1; every other
                        ' file is passed over.
                        If is_mcs_gen_file(fils(index4)) <> -1 Then Continue For
                    Case Else
                        Continue For
                End Select

                ReDim ffp_cksum(1000)
                ReDim ffp_fn(1000)
                ReDim ffp_ffp_mycs_in_ffp(1000)
                ffp_cksum_cnt = 0
                ' test_ffp_mycs_only is set to -1 for each accepted file. It drops to 0 as soon as
                ' any table entry flagged "s" or "f" has already been verified by an earlier pass
                ' or file.
                test_ffp_mycs_only = -1
                For index_fs = 1 To fs_cksum_cnt
                    Select Case fs_ffp_mycs_in_ffp(index_fs)
                        Case "s", "f"
                            If fs_cksum_match(index_fs) = 0 Then
                                test_ffp_mycs_only = 0
                                Exit For
                            End If
                    End Select
                Next

                Try
                    Using sr_ffp_file As StreamReader = New StreamReader(fils(index4))
                    Do While sr_ffp_file.EndOfStream = False
                        line_data = sr_ffp_file.ReadLine
                        'ffp_mycs_in_ffp_flag is set to f or s if this line was generated before --flac-mycs was implemented
                        parse_line(line_data, ffp_md5, ffp_line_fn, ffp_mycs_in_ffp_flag)
                        ' Unlike the other passes, a line is kept only if it has a digest and its
                        ' flag is "f" or "s". Other lines of the same file never enter the
                        ' per-file list.
                        If ffp_md5 > "" And (ffp_mycs_in_ffp_flag = "f" Or ffp_mycs_in_ffp_flag = "s") Then
                            ffp_cksum_cnt = ffp_cksum_cnt + 1
                            If ffp_cksum_cnt = 1000 Then
                                set_error("ffp file has too many checksums in it")
                                Exit Sub
                            End If
                            ffp_cksum(ffp_cksum_cnt) = ffp_md5
                            ffp_fn(ffp_cksum_cnt) = ffp_line_fn
                            ffp_ffp_mycs_in_ffp(ffp_cksum_cnt) = ffp_mycs_in_ffp_flag
                        End If

                    Loop
                    End Using

                Catch ex As Exception
                    set_error("error: " & ex.Message)
                    Exit For
                End Try

                ' In this pass the labels are set only after the file has been read, so a read
                ' error leaves the previous file's names on screen.
                test_curr_folder.Text = get_parent_folder(fils(index4))
                test_curr_file.Text = get_just_filename(fils(index4))
                t_fn = test_curr_file.Text
                Application.DoEvents()
                ' The header is suffixed so this section of the report can be told apart from the
                ' ffp and st5 sections.
                add_header_to_rpt(rpt, fils(index4) & " -- for ffp/st5")

                For index_ffp = 1 To ffp_cksum_cnt
                    ' Cancellation is also checked before each checksum here, not only before each
                    ' file.
                    If test_cancel.Text = "Canceled" Or err_list_test > "" Then
                        Exit Sub
                    End If
                    ' Find the digest in the shared table, leaving index_fs on the match or one
                    ' past the end.
                    For index_fs = 1 To fs_cksum_cnt
                        If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                            Exit For
                        End If
                    Next
                    ' Already-verified digests are reported as skipped, using the same test as the
                    ' st5 pass.
                    If ffp_cksum(index_ffp) = fs_cksum(index_fs) And fs_cksum_match(index_fs) = 0 Then
                        rpt = rpt & ffp_fn(index_ffp) & ": skipped" & vbNewLine
                        Continue For
                    End If

                    file_ext = get_file_extension(ffp_fn(index_ffp))
                    Select Case file_ext
                        Case "flac"
                            Try
                                Dim ps As New Process
                                ps.StartInfo.CreateNoWindow = True
                                ps.StartInfo.RedirectStandardInput = True
                                ps.StartInfo.UseShellExecute = False
                                ps.StartInfo.RedirectStandardOutput = True
                                ps.StartInfo.RedirectStandardError = True
                                ps.StartInfo.FileName = work_folder & "\metaflac.exe"
                                ps.StartInfo.WorkingDirectory = test_curr_folder.Text
                                ps.StartInfo.Arguments = qt & Replace(ffp_fn(index_ffp), """", "") & qt & " --show-md5sum"
                                ps.Start()
                                Dim out_data As String = ps.StandardOutput.ReadToEnd
                                Dim err_data As String = ps.StandardError.ReadToEnd
                                ps.WaitForExit()
                                ps.Close()

                                Application.DoEvents()
                                'check result of the flac command
                                If Mid(out_data, 1, 32) = ffp_cksum(index_ffp) Then
                                    rpt = rpt & ffp_fn(index_ffp) & ": ok" & vbNewLine
                                    md5_skip_flag = -1
                                Else
                                    md5_skip_flag = 0
                                    If err_data = "" Then
                                        rpt = rpt & ffp_fn(index_ffp) & ": checksum did not match" & vbNewLine
                                    ElseIf InStr(1, err_data, "ERROR_OPENING_FILE") > 0 Then
                                        rpt = rpt & ffp_fn(index_ffp) & ": file not found" & vbNewLine
                                    Else
                                        rpt = rpt & ffp_fn(index_ffp) & ": " & err_data & vbNewLine
                                    End If
                                End If

                                ' Here the flac branch reuses index_fs from the lookup above
                                ' instead of searching again. A found entry cannot be verified
                                ' yet, or it would have been skipped, so success simply marks it
                                ' 0. A digest not found is appended below.
                                If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                                    If md5_skip_flag = -1 Then
                                        fs_cksum_match(index_fs) = 0
                                    End If
                                    Continue For
                                End If
                                fs_cksum_cnt = fs_cksum_cnt + 1
                                If fs_cksum_cnt = 1000 Then
                                    set_error("folder has too many ffp checksums in it")
                                    Exit Sub
                                End If
                                ' New table entries keep this line's f/s flag. That flag is what
                                ' test_ffp_mycs_only looks at for later mycs files.
                                fs_cksum(fs_cksum_cnt) = ffp_cksum(index_ffp)
                                fs_fn(fs_cksum_cnt) = ffp_fn(index_ffp)
                                fs_ffp_mycs_in_ffp(fs_cksum_cnt) = ffp_ffp_mycs_in_ffp(index_ffp)
                                If md5_skip_flag = -1 Then
                                    fs_cksum_match(fs_cksum_cnt) = 0
                                Else
                                    fs_cksum_match(fs_cksum_cnt) = -1
                                End If
                            Catch ex As Exception
                                set_error("error: " & ex.Message)
                                Exit For
                            End Try

                            'Check shn or wav
                        Case "wav", "shn"
                            ' Testing a shn or wav file
                            index1 = InStrRev(ffp_fn(index_ffp), "\")
                            If index1 > 1 Then
                                shn_file_folder = test_curr_folder.Text & "\" & Mid(ffp_fn(index_ffp), 1, index1 - 1)
                                shn_file_fn_only = Mid(ffp_fn(index_ffp), index1 + 1, Len(ffp_fn(index_ffp)) - index1)
                            Else
                                shn_file_folder = test_curr_folder.Text
                                shn_file_fn_only = ffp_fn(index_ffp)
                            End If
                            Try
                                If My.Computer.FileSystem.DirectoryExists(shn_file_folder) = False Then
                                    rpt = rpt & ffp_fn(index_ffp) & ": file does not exist" & vbNewLine
                                    md5_skip_flag = 0

                                Else
                                    ' Show "checksum file - audio file" while shntool runs.
                                    test_curr_file.Text = t_fn & " - " & shn_file_fn_only

                                    Dim ps As New Process
                                    ps.StartInfo.CreateNoWindow = True
                                    ps.StartInfo.RedirectStandardInput = True
                                    ps.StartInfo.UseShellExecute = False
                                    ps.StartInfo.RedirectStandardOutput = True
                                    ps.StartInfo.RedirectStandardError = True
                                    ps.StartInfo.FileName = work_folder & "\shntool.exe"
                                    ps.StartInfo.WorkingDirectory = shn_file_folder
                                    ps.StartInfo.Arguments = " hash " & qt & Replace(shn_file_fn_only, """", "") & qt
                                    ps.Start()
                                    Dim out_data As String = ps.StandardOutput.ReadToEnd
                                    Dim err_data As String = ps.StandardError.ReadToEnd
                                    ps.WaitForExit()
                                    ps.Close()

                                    Application.DoEvents()
                                    ' The first 32 characters of shntool's standard output must
                                    ' equal the listed digest.
                                    If Mid(out_data, 1, 32) = ffp_cksum(index_ffp) Then
                                        rpt = rpt & ffp_fn(index_ffp) & ": ok" & vbNewLine
                                        md5_skip_flag = -1
                                    Else
                                        md5_skip_flag = 0
                                        ' Same stderr classification as the st5 pass: an ending
                                        ' with "ok" four and three characters from the end means
                                        ' shntool completed and the digest differs.
                                        If Len(err_data) > 3 AndAlso LCase(Mid(err_data, Len(err_data) - 3, 2)) = "ok" Then
                                            rpt = rpt & ffp_fn(index_ffp) & ": checksum did not match" & vbNewLine
                                        ElseIf InStr(1, err_data, "warning: cannot open non-existent file") > 0 Then
                                            rpt = rpt & ffp_fn(index_ffp) & ": file not found" & vbNewLine
                                        Else
                                            rpt = rpt & ffp_fn(index_ffp) & ": " & err_data
                                        End If
                                    End If
                                End If

                                ' Search and update the table again as in the st5 pass, including
                                ' after a missing folder, where md5_skip_flag is 0.
                                For index_fs = 1 To fs_cksum_cnt
                                    If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                                        If fs_cksum_match(index_fs) = 0 Then
                                            Exit For
                                        End If
                                        If md5_skip_flag = -1 Then
                                            fs_cksum_match(index_fs) = 0
                                        End If
                                        Exit For
                                    End If
                                Next

                                If ffp_cksum(index_ffp) = fs_cksum(index_fs) Then
                                    Continue For
                                End If

                                ' Append a new digest, verified only if this check passed.
                                fs_cksum_cnt = fs_cksum_cnt + 1
                                If fs_cksum_cnt = 1000 Then
                                    set_error("folder has too many ffp checksums in it")
                                    Exit Sub
                                End If
                                fs_cksum(fs_cksum_cnt) = ffp_cksum(index_ffp)
                                fs_fn(fs_cksum_cnt) = ffp_fn(index_ffp)
                                fs_ffp_mycs_in_ffp(fs_cksum_cnt) = ffp_ffp_mycs_in_ffp(index_ffp)
                                If md5_skip_flag = -1 Then
                                    fs_cksum_match(fs_cksum_cnt) = 0
                                Else
                                    fs_cksum_match(fs_cksum_cnt) = -1
                                End If
                            Catch ex As Exception
                                set_error("error: " & ex.Message)
                                Exit For
                            End Try
                    End Select
                Next
                ' Yield to the UI once per mycs file.
                Application.DoEvents()
            Next
        End If

        'count how many md5s have not passed yet
        For index_fs = 1 To fs_cksum_cnt
            ' Each table entry adds one to test_ffp_fs_cnt, and each entry still at -1 adds one to
            ' test_ffp_fs_err_cnt. These counters are only incremented here, never reset, and this
            ' tally is reached only if no Exit Sub ended the routine early.
            test_ffp_fs_cnt = test_ffp_fs_cnt + 1
            If fs_cksum_match(index_fs) = -1 Then
                test_ffp_fs_err_cnt = test_ffp_fs_err_cnt + 1
            End If
        Next
    End Sub
End Class
