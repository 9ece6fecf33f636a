' Verifies music files against the checksums listed in .md5 files, and in .txt checksum files that
' is_mcs_gen_file accepts, and appends one result line per listed file to the report. The first
' pass handles .md5 files and skips names containing fingerprint or ffp. The second pass reads
' only the mode m lines of the accepted .txt files. Both passes share the music_* tables, so a
' checksum that has already verified ok is reported as skipped instead of being hashed again.
' Hashing uses md5_calc, and falls back to an external md5sum.exe when md5_calc reports that the
' file is too long. A final loop tallies the collected rows by extension into form-level counters.
Imports System.IO

Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

#Region " global vars "
    ' global form vars


    ' global test vars

    ' global declares
#End Region

#Region " test music files "
    ''' <summary>
    ''' rpt is only appended to, so earlier text stays in front. The music_* arrays are parallel
    ''' tables indexed 1..music_file_cnt, with one row per distinct checksum seen in this call.
    ''' music_stat holds False once that checksum has verified ok, and True while it has only
    ''' failed. The counters updated at the end are incremented and never reset here, so they
    ''' accumulate across calls.
    ''' </summary>
    Public Sub test_file_md5(ByRef rpt As String)
        ' test music file md5's
        '   rpt(I/O) = string that contains errors and test informatin

        Dim i As Integer
        Dim tmp_str As String
        Dim chk_typ As String
        Dim act_md5 As String
        Dim efn As String
        ' chk_sts is an Integer that holds True (-1) or False (0) for the entry just checked. It
        ' decides whether the shared row is marked passed.
        Dim chk_sts As Integer
        Dim file_folder, file_only As String
        Dim slash_loc, chk_file_cnt As Integer
        Dim md5_key, md5_name, md5_mode As String
        ' lines2 walks the entries of the current checksum file. After the duplicate lookup,
        ' lines1 points at the matching music_* row, or at music_file_cnt + 1 when none matched,
        ' and later steps depend on that value.
        Dim lines1, lines2 As Integer
        Dim music_file_cnt As Integer
        Dim sub_rpt As String
        Dim chk_md5_key(), chk_md5_name(), chk_md5_mode() As String
        Dim music_md5_key() As String
        Dim music_filename() As String
        Dim music_md5_mode() As String
        Dim music_stat() As Integer

        file_only = ""
        file_folder = ""
        sub_rpt = ""
        md5_key = ""
        md5_name = ""
        md5_mode = ""
        efn = ""
        music_file_cnt = 0

        ' set array sizes
        ReDim music_md5_key(1000)
        ' Index 0 is never used. Entries start at 1, and the count checks below stop when a count
        ' reaches 1000, so at most 999 rows fit in each table.
        ReDim music_stat(1000)
        ReDim music_filename(1000)
        ReDim music_md5_mode(1000)
        ReDim chk_md5_key(1000)
        ReDim chk_md5_name(1000)
        ReDim chk_md5_mode(1000)

        ' test all music md5 checksums
        If test_md5.Checked = True Or test_all = True Then
            ' Cancel and the error text are checked only here, between files, so a checksum file
            ' runs to its end once started. Leaving through Exit Sub also skips the tally at the
            ' end of the method.
            For i = 1 To last_fils
                If test_cancel.Text = "Canceled" Or err_list_test > "" Then
                    Exit Sub
                End If

                ' Only files with the md5 extension are handled in this pass; every other file
                ' falls through the Select untouched.
                chk_typ = get_file_extension(fils(i))
                Select Case chk_typ
                    Case "md5"
                        ' slash_loc is used here only as a scratch position. md5 files whose bare
                        ' name contains fingerprint or ffp leave through Exit Select.
                        slash_loc = InStr(1, get_just_filename(fils(i)), "fingerprint")
                        If slash_loc > 0 Then
                            Exit Select
                        End If
                        slash_loc = InStr(1, get_just_filename(fils(i)), "ffp")
                        If slash_loc > 0 Then
                            Exit Select
                        End If

                        test_curr_folder.Text = get_parent_folder(fils(i))
                        test_curr_file.Text = get_just_filename(fils(i))
                        ' efn keeps the checksum file's name so the status label can show it next
                        ' to each music file as that file is hashed.
                        efn = test_curr_file.Text

                        ' create the chasum array to store the checksums in
                        ReDim chk_md5_key(1000)
                        ReDim chk_md5_name(1000)
                        ReDim chk_md5_mode(1000)

                        ' read the file into the array
                        chk_file_cnt = 0
                        Try
                            Using objReader As New StreamReader(fils(i))
                            Do While objReader.EndOfStream = False
                                tmp_str = objReader.ReadLine()
                                ' Lines where parse_line leaves md5_key empty are ignored and do
                                ' not count.
                                parse_line(tmp_str, md5_key, md5_name, md5_mode)
                                If md5_key > "" Then
                                    chk_file_cnt += 1
                                    ' The error fires when the 1000th entry arrives, before that
                                    ' entry is stored, so 999 entries is the largest file
                                    ' accepted. Exit Sub still closes the reader through Using.
                                    If chk_file_cnt = 1000 Then
                                        set_error("md5 file has too many checksums in it")
                                        Exit Sub
                                    End If
                                    chk_md5_key(chk_file_cnt) = md5_key
                                    chk_md5_name(chk_file_cnt) = md5_name
                                    chk_md5_mode(chk_file_cnt) = md5_mode
                                End If
                            Loop
                            End Using
                        Catch Ex As Exception
                            set_error("error: " & Ex.Message)
                            ' This Exit For leaves the For i loop, which ends the whole .md5 pass
                            ' and not only this file.
                            Exit For
                        End Try
                        ' DoEvents lets the updated folder and file labels repaint, and lets a
                        ' pending cancel click be processed, before hashing starts.
                        Application.DoEvents()
                        add_header_to_rpt(rpt, fils(i))

                        ' test all the music files
                        For lines2 = 1 To chk_file_cnt
                            ' check for duplicate checksums
                            For lines1 = 1 To music_file_cnt
                                ' This is a linear search of the rows seen so far. A For variable
                                ' ends one past its limit, so lines1 is music_file_cnt + 1 when
                                ' nothing matched. That slot is at most 1000, still inside the
                                ' array, and still holds Nothing, which never equals a non-empty
                                ' key.
                                If chk_md5_key(lines2) = music_md5_key(lines1) Then
                                    Exit For
                                End If
                            Next
                            ' A checksum that already verified ok earlier in this call, from this
                            ' or another checksum file, is reported as skipped without hashing. A
                            ' checksum that has only failed before is checked again.
                            If chk_md5_key(lines2) = music_md5_key(lines1) And music_stat(lines1) = False Then
                                rpt &= chk_md5_name(lines2) & ": " & "skipped" & vbCrLf
                                Continue For
                            End If

                            ' get the full path and filename for the music file
                            slash_loc = InStrRev(chk_md5_name(lines2), "\")
                            ' Names are relative to the checksum file's folder. For example,
                            ' disc1\track01.flac gives slash_loc 6, folder current\disc1 and
                            ' file_only track01.flac. A name with no backslash, or with one only
                            ' at position 1, uses the checksum file's folder and the whole name.
                            If slash_loc > 1 Then
                                file_folder = test_curr_folder.Text & "\" & Mid(chk_md5_name(lines2), 1, slash_loc - 1)
                                file_only = Mid(chk_md5_name(lines2), slash_loc + 1, Len(chk_md5_name(lines2)) - slash_loc)
                            Else
                                file_folder = test_curr_folder.Text
                                file_only = chk_md5_name(lines2)
                            End If

                            ' check if file exists
                            Try
                                ' Only the containing folder is tested here. A missing file inside
                                ' an existing folder is left for md5_calc to deal with.
                                If My.Computer.FileSystem.DirectoryExists(file_folder) = False Then
                                    rpt &= chk_md5_name(lines2) & ": " & "file does not exist" & vbCrLf
                                    chk_sts = False
                                Else
                                    ' The label shows the checksum file and the music file
                                    ' together while the hash runs.
                                    test_curr_file.Text = efn & " - " & file_only
                                    Application.DoEvents()

                                    ' create the current md5
                                    act_md5 = md5_calc(test_curr_folder.Text & "\" & chk_md5_name(lines2), sub_rpt)
                                    ' Make sure there arn't any errors
                                    If sub_rpt > "" Then
                                        ' md5_calc returns its problem text in sub_rpt. Only text
                                        ' that starts with the 20 characters "The file is too
                                        ' long" triggers the external hash; any other text becomes
                                        ' the report line.
                                        If Mid(sub_rpt, 1, 20) = "The file is too long" Then
                                            ' md5sum.exe from work_folder runs without a window in
                                            ' the music file's folder. The bare file name is
                                            ' wrapped in qt, so a name with spaces stays one
                                            ' argument, and the output is captured instead of
                                            ' shown.
                                            Dim myProcess As New System.Diagnostics.Process()
                                            myProcess.StartInfo.CreateNoWindow = True
                                            myProcess.StartInfo.RedirectStandardInput = True
                                            myProcess.StartInfo.UseShellExecute = False
                                            myProcess.StartInfo.RedirectStandardOutput = True
                                            myProcess.StartInfo.RedirectStandardError = True
                                            myProcess.StartInfo.FileName = work_folder & "\md5sum.exe"
                                            myProcess.StartInfo.WorkingDirectory = file_folder
                                            myProcess.StartInfo.Arguments = qt & file_only & qt
                                            myProcess.Start()

                                            ' Standard output is read to its end before standard
                                            ' error, and only then is the process waited on and
                                            ' released.
                                            Dim StandardOut As String = myProcess.StandardOutput.ReadToEnd
                                            Dim StandardError As String = myProcess.StandardError.ReadToEnd
                                            myProcess.WaitForExit()
                                            myProcess.Close()

                                            ' The first 32 characters of the output, the length of
                                            ' a hex MD5 digest, are compared with the listed key,
                                            ' so any text md5sum prints after the digest is
                                            ' ignored.
                                            If Mid(StandardOut, 1, 32) = chk_md5_key(lines2) Then
                                                rpt &= chk_md5_name(lines2) & ": " & "ok" & vbCrLf
                                                chk_sts = True
                                            Else
                                                chk_sts = False
                                                If StandardError = "" Then
                                                    rpt &= chk_md5_name(lines2) & ": " & "checksum did not match" & vbCrLf
                                                Else
                                                    ' Error text from the tool has the executable's path
                                                    ' removed and is trimmed at both ends before it is
                                                    ' reported.
                                                    StandardError = LTrim(RTrim(Replace(StandardError, work_folder & "\md5sum.exe", "")))
                                                    rpt &= chk_md5_name(lines2) & ": " & StandardError
                                                End If
                                            End If
                                        Else
                                            rpt &= chk_md5_name(lines2) & ": " & sub_rpt & vbCrLf
                                            chk_sts = False
                                        End If
                                    ElseIf act_md5 = chk_md5_key(lines2) Then
                                        rpt &= chk_md5_name(lines2) & ": " & "ok" & vbCrLf
                                        chk_sts = True
                                    Else
                                        rpt &= chk_md5_name(lines2) & ": " & "checksum did not match" & vbCrLf
                                        chk_sts = False
                                    End If
                                End If

                                ' When the lookup found an existing row, that row is updated
                                ' instead of a new one being added. A pass marks it passed. A fail
                                ' leaves it unchanged, and it was already failed, because passed
                                ' rows were skipped above.
                                If chk_md5_key(lines2) = music_md5_key(lines1) Then
                                    If chk_sts = True Then
                                        music_stat(lines1) = False
                                    End If
                                    Continue For
                                End If
                                ' A new checksum gets a row, stored as passed (False) or failed
                                ' (True) from chk_sts. The count error fires on the 1000th row.
                                music_file_cnt += 1
                                If music_file_cnt = 1000 Then
                                    set_error("folder has too many md5 checksums in it")
                                    Exit Sub
                                End If
                                music_md5_key(music_file_cnt) = chk_md5_key(lines2)
                                music_filename(music_file_cnt) = chk_md5_name(lines2)
                                music_md5_mode(music_file_cnt) = chk_md5_mode(lines2)
                                If chk_sts = True Then
                                    music_stat(music_file_cnt) = False
                                Else
                                    music_stat(music_file_cnt) = True
                                End If

                            Catch Ex As Exception
                                ' An exception while checking one entry is recorded, and Exit For
                                ' abandons the remaining entries of this checksum file. The loop
                                ' over files then goes on to its next cancel check.
                                set_error("error: " & Ex.Message)
                                Exit For
                            End Try
                        Next
                        Application.DoEvents()
                End Select
            Next

        End If

        ' test md5 created by my cs
        If test_mycs_md5.Checked = True Or test_all = True Then
            ' This second pass makes the same walk over fils, this time for .txt checksum files
            ' that is_mcs_gen_file accepts.
            For i = 1 To last_fils
                If test_cancel.Text = "Canceled" Or err_list_test > "" Then
                    Exit Sub
                End If

                chk_typ = get_file_extension(fils(i))
                Select Case chk_typ
                    Case "txt"
                        If is_mcs_gen_file(fils(i)) = True Then

                            ' create the chasum array to store the checksums in
                            ReDim chk_md5_key(1000)
                            ReDim chk_md5_name(1000)
                            ReDim chk_md5_mode(1000)

                            ' read the file into the array
                            chk_file_cnt = 0
                            ' test_md5_mycs_only starts True and turns False as soon as any
                            ' recorded mode m row for a flac or shn file has passed. GoTo leaves
                            ' both nested Selects and the For at once. The flag is recomputed for
                            ' each accepted .txt file, so the last one decides its final value.
                            test_md5_mycs_only = True
                            For lines1 = 1 To music_file_cnt
                                Select Case music_md5_mode(lines1)
                                    Case "m"
                                        Select Case get_file_extension(music_filename(lines1))
                                            Case "flac", "shn"
                                                If music_stat(lines1) = False Then
                                                    test_md5_mycs_only = False
                                                    GoTo stop_lookup_loop
                                                End If
                                        End Select
                                End Select
                            Next
stop_lookup_loop:
                            Try
                                Using objReader As New StreamReader(fils(i))
                                Do While objReader.EndOfStream = False
                                    tmp_str = objReader.ReadLine()
                                    parse_line(tmp_str, md5_key, md5_name, md5_mode)
                                    ' Only entries parsed with mode m are kept, so the 999 limit
                                    ' counts mode m entries only.
                                    If md5_key > "" And md5_mode = "m" Then
                                        chk_file_cnt += 1
                                        If chk_file_cnt = 1000 Then
                                            set_error("md5 file has too many checksums in it")
                                            Exit Sub
                                        End If
                                        chk_md5_key(chk_file_cnt) = md5_key
                                        chk_md5_name(chk_file_cnt) = md5_name
                                        chk_md5_mode(chk_file_cnt) = md5_mode
                                    End If
                                Loop
                                End Using
                            Catch Ex As Exception
                                set_error("error: " & Ex.Message)
                                Exit For
                            End Try
                            ' The folder label must be set before the loop below, because the
                            ' music paths are built from test_curr_folder.Text.
                            test_curr_folder.Text = get_parent_folder(fils(i))
                            test_curr_file.Text = get_just_filename(fils(i))
                            efn = test_curr_file.Text
                            Application.DoEvents()
                            ' The suffix "-- for md5" marks this pass's header in the report.
                            add_header_to_rpt(rpt, fils(i) & " -- for md5")

                            ' test all the music files
                            For lines2 = 1 To chk_file_cnt
                                ' check for duplicate checksums
                                For lines1 = 1 To music_file_cnt
                                    If chk_md5_key(lines2) = music_md5_key(lines1) Then
                                        Exit For
                                    End If
                                Next
                                ' The shared rows carry over from the first pass, so a checksum
                                ' that already verified ok under a .md5 file is skipped here too.
                                If chk_md5_key(lines2) = music_md5_key(lines1) And music_stat(lines1) = False Then
                                    rpt &= chk_md5_name(lines2) & ": " & "skipped" & vbCrLf
                                    Continue For
                                End If

                                ' get the full path and filename for the music file
                                slash_loc = InStrRev(chk_md5_name(lines2), "\")
                                ' The path is split the same way as in the first pass, relative to
                                ' this checksum file's folder.
                                If slash_loc > 1 Then
                                    file_folder = test_curr_folder.Text & "\" & Mid(chk_md5_name(lines2), 1, slash_loc - 1)
                                    file_only = Mid(chk_md5_name(lines2), slash_loc + 1, Len(chk_md5_name(lines2)) - slash_loc)
                                Else
                                    file_folder = test_curr_folder.Text
                                    file_only = chk_md5_name(lines2)
                                End If

                                ' check if file exists
                                Try
                                    If My.Computer.FileSystem.DirectoryExists(file_folder) = False Then
                                        rpt &= chk_md5_name(lines2) & ": " & "file does not exist" & vbCrLf
                                        chk_sts = False
                                    Else
                                        test_curr_file.Text = efn & " - " & file_only
                                        Application.DoEvents()

                                        ' create the current md5
                                        act_md5 = md5_calc(test_curr_folder.Text & "\" & chk_md5_name(lines2), sub_rpt)
                                        ' Make sure there arn't any errors
                                        If sub_rpt > "" Then
                                            ' The external md5sum.exe fallback works as in the
                                            ' first pass, and is used only for the "too long"
                                            ' message.
                                            If Mid(sub_rpt, 1, 20) = "The file is too long" Then
                                                Dim myProcess As New System.Diagnostics.Process()
                                                myProcess.StartInfo.CreateNoWindow = True
                                                myProcess.StartInfo.RedirectStandardInput = True
                                                myProcess.StartInfo.UseShellExecute = False
                                                myProcess.StartInfo.RedirectStandardOutput = True
                                                myProcess.StartInfo.RedirectStandardError = True
                                                myProcess.StartInfo.FileName = work_folder & "\md5sum.exe"
                                                myProcess.StartInfo.WorkingDirectory = file_folder
                                                myProcess.StartInfo.Arguments = qt & file_only & qt
                                                myProcess.Start()

                                                Dim StandardOut As String = myProcess.StandardOutput.ReadToEnd
                                                Dim StandardError As String = myProcess.StandardError.ReadToEnd
                                                myProcess.WaitForExit()
                                                myProcess.Close()

                                                If Mid(StandardOut, 1, 32) = chk_md5_key(lines2) Then
                                                    rpt &= chk_md5_name(lines2) & ": " & "ok" & vbCrLf
                                                    chk_sts = True
                                                Else
                                                    chk_sts = False
                                                    If StandardError = "" Then
                                                        rpt &= chk_md5_name(lines2) & ": " & "checksum did not match" & vbCrLf
                                                    Else
                                                        StandardError = LTrim(RTrim(Replace(StandardError, work_folder & "\md5sum.exe", "")))
                                                        rpt &= chk_md5_name(lines2) & ": " & StandardError
                                                    End If
                                                End If
                                            Else
                                                chk_sts = False
                                                rpt &= chk_md5_name(lines2) & ": " & sub_rpt & vbCrLf
                                            End If
                                        ElseIf act_md5 = chk_md5_key(lines2) Then
                                            rpt &= chk_md5_name(lines2) & ": " & "ok" & vbCrLf
                                            chk_sts = True
                                        Else
                                            rpt &= chk_md5_name(lines2) & ": " & "checksum did not match" & vbCrLf
                                            chk_sts = False
                                        End If
                                    End If

                                    ' An existing row is updated only on a pass; a fail leaves it
                                    ' failed.
                                    If chk_md5_key(lines2) = music_md5_key(lines1) Then
                                        If chk_sts = True Then
                                            music_stat(lines1) = False
                                        End If
                                        Continue For
                                    End If
                                    ' New rows follow the same limit and pass/fail encoding as in
                                    ' the first pass.
                                    music_file_cnt += 1
                                    If music_file_cnt = 1000 Then
                                        set_error("folder has too many md5 checksums in it")
                                        Exit Sub
                                    End If
                                    music_md5_key(music_file_cnt) = chk_md5_key(lines2)
                                    music_filename(music_file_cnt) = chk_md5_name(lines2)
                                    music_md5_mode(music_file_cnt) = chk_md5_mode(lines2)
                                    If chk_sts = True Then
                                        music_stat(music_file_cnt) = False
                                    Else
                                        music_stat(music_file_cnt) = True
                                    End If

                                Catch Ex As Exception
                                    set_error("error: " & Ex.Message)
                                    ' Exit For leaves only the entries of this file, and the walk
                                    ' over fils continues.
                                    Exit For
                                End Try
                            Next
                            Application.DoEvents()
                        End If
                End Select
            Next

        End If

        ' process md5 file test results
        For lines1 = 1 To music_file_cnt
            ' The final tally covers every distinct checksum row from both passes. Each row is
            ' grouped by the extension of the first name recorded for it, and a row whose
            ' music_stat is True counts as an error.
            chk_typ = get_file_extension(music_filename(lines1))
            Select Case chk_typ
                Case "flac", "shn"
                    test_md5_fs_cnt += 1
                    If music_stat(lines1) = True Then
                        test_md5_fs_err_cnt += 1
                    End If
                Case "txt", "log", "ffp", "st5", "md5", "fp", "html", "pdf", "rtf", "doc", "ini"
                    test_md5_txt_cnt += 1
                    ' Failed rows for files that is_mcs_gen_file accepts are counted, but not as
                    ' errors.
                    If music_stat(lines1) = True And is_mcs_gen_file(music_filename(lines1)) = False Then
                        test_md5_txt_err_cnt += 1
                    End If
                Case "wav"
                    test_md5_wav_cnt += 1
                    If music_stat(lines1) = True Then
                        test_md5_wav_err_cnt += 1
                    End If
                Case Else
                    ' Names containing thumbs.db, matched in lower case, are counted separately
                    ' and never as errors; every other extension goes to the "other" counters.
                    If InStr(1, LCase(music_filename(lines1)), "thumbs.db") > 0 Then
                        test_thumbs_db_cnt += 1
                    Else
                        test_md5_oth_cnt += 1
                        If music_stat(lines1) = True Then
                            test_md5_oth_err_cnt += 1
                        End If
                    End If
            End Select
        Next

    End Sub
#End Region

End Class
