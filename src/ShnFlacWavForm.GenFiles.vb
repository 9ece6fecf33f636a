' Converts, hashes and measures audio files in a folder tree by running flac.exe, metaflac.exe and
' shntool.exe from work_folder over the shared table gen_fils(1..last_gen_fils).
' gen_add_fil_to_tbl fills that table according to the mode; in spec mode it stores one entry per
' folder and extension through gen_add_fil_to_tbl_for_spec. gen_file_ffp and gen_file_st5 leave
' their text in spec_ffp and spec_st5, and gen_file_spec combines these with spec_md5 and its own
' shntool len output into one spec file, so the ffp and st5 text must be built before
' gen_file_spec for those sections to appear. Each generator appends lines to the rpt report
' passed by reference and counts failures in its own error counter. Each one stops early when
' gen_cancel shows "Canceled" or err_list_gen holds text.
Imports System.IO
Imports System.Net.Mail

Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    '========================= generate audio file definitions =========================

    'flac command parameters - used to generate flac files

    '---------- used for all commands ----------
    'lb cbr flag

    '========================= generate audio files ============================


    Public Sub gen_file_flac(ByRef rpt As String, ByVal fld As String, ByVal fld_to As String)

        ' Locals for parsing flac's stderr: ln holds its last line, ln_chars1 and ln_chars2 locate
        ' the ": wrote " and " bytes, ratio=" markers in that line, and warn_pos and err_pos
        ' locate WARNING and ERROR anywhere in the text.
        Dim ln As String
        Dim ln_chars1 As Integer
        Dim ln_chars2 As Integer
        Dim err_list As String
        Dim warn_pos As Integer
        Dim err_pos As Integer

        add_header_to_rpt(rpt, "flac file gen")
        ' A source at a drive root, such as "E:\", ends with its separator, so fld_to gets one too
        ' and the Replaces below keep it between fld_to and the file's path.
        If right_old(fld, 1) = "\" Then fld_to = fld_to & "\"

        ' Walks the whole table, but only entries with a wav extension reach the conversion
        ' branch.
        For ii = 1 To last_gen_fils

            ' Checked before each file, so a cancel or any recorded error text ends the run at the
            ' next file rather than in the middle of one.
            If (gen_cancel.Text = "Canceled" Or err_list_gen > "") = True Then
                Exit Sub
            End If
            ' Lets the form repaint and handle the cancel click while this loop runs on the UI
            ' thread.
            Application.DoEvents()

            Dim ext As String
            ext = get_file_extension(gen_fils(ii))

            Select Case ext
                Case "wav"

                    'do an flac
                    '-----------
                    gen_curr_folder.Text = get_parent_folder(gen_fils(ii))
                    ' Builds the path relative to fld by skipping fld and its separator, e.g. fld
                    ' "C:\in" (5 chars) and file "C:\in\a\b.wav" (13 chars) give Mid(s, 7, 7) =
                    ' "a\b.wav".
                    gen_curr_file.Text = Mid(gen_fils(ii), Len(fld) + 2, Len(gen_fils(ii)) - Len(fld) - 1)
                    Application.DoEvents()

                    Dim fil_to As String
                    ' Drops the last three characters ("wav") and appends "flac", which relies on
                    ' the extension being exactly three characters.
                    fil_to = Mid(gen_fils(ii), 1, Len(gen_fils(ii)) - 3) & "flac"
                    ' Maps the source root onto the target root; Replace substitutes every
                    ' occurrence of fld in the path and compares case-sensitively by default.
                    fil_to = Replace(fil_to, fld, fld_to)
                    Dim fld_to_parent As String
                    fld_to_parent = Replace(get_parent_folder(gen_fils(ii)), fld, fld_to)
                    ' A failure to create the folder is recorded, but this file still goes on to
                    ' the existence check and the flac run.
                    If FileIO.FileSystem.DirectoryExists(fld_to_parent) = False Then
                        Try
                            FileIO.FileSystem.CreateDirectory(fld_to_parent)
                        Catch ex As Exception
                            set_error_gen("error: " & ex.Message)
                        End Try
                    End If

                    ' An existing output file is never overwritten; it is reported and counted as
                    ' an error instead.
                    If FileIO.FileSystem.FileExists(fil_to) Then
                        rpt = rpt & gen_curr_file.Text & ": OUTPUT FILE EXISTS: " & fil_to & vbCrLf
                        gen_flac_err_cnt = gen_flac_err_cnt + 1
                    Else
                        Try

                            ' Shell execution is turned off so that the streams can be redirected
                            ' and the window hidden.
                            Dim d_proc_flac As New System.Diagnostics.Process
                            d_proc_flac.StartInfo.CreateNoWindow = True
                            d_proc_flac.StartInfo.RedirectStandardInput = True
                            d_proc_flac.StartInfo.UseShellExecute = False
                            d_proc_flac.StartInfo.RedirectStandardOutput = True
                            d_proc_flac.StartInfo.RedirectStandardError = True
                            d_proc_flac.StartInfo.FileName = work_folder & "\flac.exe"
                            d_proc_flac.StartInfo.WorkingDirectory = gen_curr_folder.Text
                            ' Argument order is flac2_gen, quoted output path, flac1_gen, quoted
                            ' input path; the quotes keep paths with spaces as single arguments.
                            d_proc_flac.StartInfo.Arguments = flac2_gen + qt + fil_to + qt + flac1_gen + qt + gen_fils(ii) + qt
                            d_proc_flac.Start()
                            ' flac reports both its result and its problems on stderr, so stderr
                            ' is the text that gets classified below; stdout is used only when
                            ' stderr is empty.
                            err_list = d_proc_flac.StandardError.ReadToEnd
                            Dim out_list As String
                            out_list = d_proc_flac.StandardOutput.ReadToEnd
                            d_proc_flac.WaitForExit()
                            d_proc_flac.Close()
                            Application.DoEvents()

                            ' Classification order: any ERROR first, then any WARNING, then a last
                            ' line holding both success markers; anything else counts as a
                            ' failure.
                            If err_list > "" Then
                                ln = get_last_line(err_list)
                                ln_chars1 = InStr(1, ln, ": wrote ")
                                ln_chars2 = InStr(1, ln, " bytes, ratio=")
                                warn_pos = InStr(1, err_list, "WARNING")
                                err_pos = InStr(1, err_list, "ERROR")

                                If err_pos > 0 Then

                                    gen_flac_err_cnt = gen_flac_err_cnt + 1
                                    ' Mid(s, p, L - p - 1) keeps characters p through L - 2, which
                                    ' drops the final two characters, e.g. L = 20 and p = 5 keep
                                    ' characters 5 to 18; the remaining CR and LF become " - " so
                                    ' the entry stays on one report line.
                                    rpt = rpt & gen_curr_file.Text & ": " & Replace(Replace(Mid(err_list, err_pos, Len(err_list) - err_pos - 1), vbCr, " - "), vbLf, " - ") & vbCrLf
                                Else
                                    If warn_pos > 0 Then
                                        gen_flac_err_cnt = gen_flac_err_cnt + 1
                                        rpt = rpt & gen_curr_file.Text & ": " & Replace(Replace(Mid(err_list, warn_pos, Len(err_list) - warn_pos - 1), vbCr, " - "), vbLf, " - ") & vbCrLf
                                    Else
                                        If ln_chars1 > 0 And ln_chars2 > 0 Then
                                            ' Reports from ": wrote " to two characters before the
                                            ' end of the last line, followed by " - ok"; this is
                                            ' the only path that does not raise the error count.
                                            rpt = rpt & gen_curr_file.Text & Mid(ln, ln_chars1, Len(ln) - ln_chars1 - 1) & " - ok" & vbCrLf
                                        Else
                                            gen_flac_err_cnt = gen_flac_err_cnt + 1
                                            rpt = rpt & gen_curr_file.Text & ":"
                                            If ln > "" Then
                                                rpt = rpt & ln & vbCrLf
                                            Else
                                                rpt = rpt & err_list & vbCrLf
                                            End If
                                        End If
                                    End If
                                End If

                            Else
                                ' Empty stderr means flac gave no summary, so the file is counted
                                ' as failed and whatever stdout held is reported.
                                gen_flac_err_cnt = gen_flac_err_cnt + 1
                                rpt = rpt & gen_curr_file.Text & ": failed - " & out_list & vbCrLf
                            End If

                        Catch ex As Exception
                            ' An exception here, such as a failure to start flac.exe, records the
                            ' message and leaves the whole sub, not just this file.
                            set_error_gen("error: " & ex.Message)
                            Exit Sub
                        End Try
                    End If
                    Application.DoEvents()
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Collects the md5 stored in each listed flac file into "relative\path.flac:md5" lines. It
    ''' always stores them in spec_ffp and writes a .ffp file only in mode "ffp".
    ''' </summary>
    Public Sub gen_file_ffp(ByRef rpt As String, ByVal fld_to_use As String, ByVal mode As String)

        Dim spec_file As StreamWriter
        Dim out_ffp As String = ""
        Dim err_msg As String = ""

        Dim fil_ffp As String
        ' Makes sure the folder ends with a separator before the read-only check and before the
        ' file name is appended.
        If right_old(fld_to_use, 1) = "\" Then
            fil_ffp = fld_to_use
        Else
            fil_ffp = fld_to_use & "\"
        End If

        'ffp
        '----------
        fil_ffp = check_output_folder_for_read_only(fil_ffp)
        ' The listing is named after the folder itself, e.g. folder "D:\show" gives "D:\show\show"
        ' before strip_extension runs and ".ffp" is appended; the folder part is whatever
        ' check_output_folder_for_read_only returned.
        fil_ffp = fil_ffp & get_just_filename(fld_to_use)
        fil_ffp = strip_extension(fil_ffp)
        fil_ffp = fil_ffp & ".ffp"

        add_header_to_rpt(rpt, "ffp file gen")

        For ii = 1 To last_gen_fils

            If (gen_cancel.Text = "Canceled" Or err_list_gen > "") = True Then
                Exit Sub
            End If
            Application.DoEvents()

            Dim ext As String
            ext = get_file_extension(gen_fils(ii))

            Select Case ext
                Case "flac"

                    'do an ffp
                    '-------

                    gen_curr_folder.Text = get_parent_folder(gen_fils(ii))
                    ' Relative path as in the flac loop, measured from fld_to_use.
                    gen_curr_file.Text = Mid(gen_fils(ii), Len(fld_to_use) + 2, Len(gen_fils(ii)) - Len(fld_to_use) - 1)
                    Application.DoEvents()

                    Try
                        Dim d_proc_ffp As New System.Diagnostics.Process
                        d_proc_ffp.StartInfo.CreateNoWindow = True
                        d_proc_ffp.StartInfo.RedirectStandardInput = True
                        d_proc_ffp.StartInfo.UseShellExecute = False
                        d_proc_ffp.StartInfo.RedirectStandardOutput = True
                        d_proc_ffp.StartInfo.RedirectStandardError = True
                        d_proc_ffp.StartInfo.FileName = work_folder & "\metaflac.exe"
                        d_proc_ffp.StartInfo.WorkingDirectory = gen_curr_folder.Text
                        ' metaflac --show-md5sum prints the MD5 recorded in the file's STREAMINFO
                        ' block, so the audio is not decoded again.
                        d_proc_ffp.StartInfo.Arguments = qt & gen_fils(ii) & qt & " --show-md5sum"
                        d_proc_ffp.Start()
                        Dim ffpstderror As String
                        ffpstderror = d_proc_ffp.StandardError.ReadToEnd
                        Dim ffpstdoutput As String
                        ffpstdoutput = d_proc_ffp.StandardOutput.ReadToEnd
                        d_proc_ffp.WaitForExit()
                        d_proc_ffp.Close()

                        ' Any stderr text counts as a failure; otherwise "relative path:" plus
                        ' metaflac's output line forms one ffp entry.
                        If ffpstderror > "" Then
                            rpt = rpt & gen_curr_file.Text & " - " & Replace(Replace(ffpstderror, vbCr, " - "), vbLf, " - ") & vbCrLf
                            gen_ffp_err_cnt = gen_ffp_err_cnt + 1
                        Else
                            out_ffp = out_ffp & gen_curr_file.Text & ":" & ffpstdoutput
                            rpt = rpt & gen_curr_file.Text & " - ok" & vbCrLf
                        End If

                    Catch ex As Exception
                        set_error_gen("error: " & ex.Message)
                        ' Exit For rather than Exit Sub, so spec_ffp is still set and the entries
                        ' gathered so far can still be written.
                        Exit For
                    End Try
                    Application.DoEvents()

            End Select

        Next

        ' Set in every mode so that a later gen_file_spec can include the ffp section even when no
        ' .ffp file is written.
        spec_ffp = out_ffp
        If mode = "ffp" AndAlso out_ffp > "" Then
            'ffp
            '----------
            Try
                ' create_output_file reports failure through err_msg, which is checked before
                ' spec_file is used.
                create_output_file(spec_file, fil_ffp, err_msg)

                If err_msg > "" Then
                    set_error_gen("error: " & err_msg)
                    Exit Sub
                End If

                spec_file.Write(out_ffp)
                spec_file.Close()
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Collects shntool hash output for shn, wav and flac files into spec_st5, and writes a .st5
    ''' file named after the folder only in mode "st5".
    ''' </summary>
    Public Sub gen_file_st5(ByRef rpt As String, ByVal fld_to_use As String, ByVal mode As String)

        Dim spec_file As StreamWriter
        Dim out_st5 As String = ""
        Dim err_msg As String = ""

        'st5
        '----------
        Dim fil_st5 As String
        If right_old(fld_to_use, 1) = "\" Then
            fil_st5 = fld_to_use
        Else
            fil_st5 = fld_to_use & "\"
        End If

        fil_st5 = check_output_folder_for_read_only(fil_st5)
        fil_st5 = fil_st5 & get_just_filename(fld_to_use)
        fil_st5 = strip_extension(fil_st5)
        fil_st5 = fil_st5 & ".st5"

        add_header_to_rpt(rpt, "st5 file gen")

        For ii = 1 To last_gen_fils

            If (gen_cancel.Text = "Canceled" Or err_list_gen > "") = True Then
                Exit Sub
            End If
            Application.DoEvents()

            Dim ext As String
            ext = get_file_extension(gen_fils(ii))

            Select Case ext
                Case "flac", "shn", "wav"

                    ' In spec mode flac files are skipped, so only shn and wav files are hashed.
                    If (mode = "spec" And ext = "flac") = True Then
                    Else
                        ' shntool runs in fld_to_use and receives the path relative to it, so each
                        ' hash line names the file by its relative path.
                        gen_curr_folder.Text = fld_to_use
                        gen_curr_file.Text = Mid(gen_fils(ii), Len(fld_to_use) + 2, Len(gen_fils(ii)) - Len(fld_to_use) - 1)
                        Application.DoEvents()

                        Try

                            Dim d_proc_st5 As New System.Diagnostics.Process
                            d_proc_st5.StartInfo.CreateNoWindow = True
                            d_proc_st5.StartInfo.RedirectStandardInput = True
                            d_proc_st5.StartInfo.UseShellExecute = False
                            d_proc_st5.StartInfo.RedirectStandardOutput = True
                            d_proc_st5.StartInfo.RedirectStandardError = True
                            d_proc_st5.StartInfo.FileName = work_folder & "\shntool.exe"
                            d_proc_st5.StartInfo.WorkingDirectory = gen_curr_folder.Text
                            ' shntool hash prints one hash line per file on stdout; those lines
                            ' are concatenated unchanged into out_st5.
                            d_proc_st5.StartInfo.Arguments = "hash " & qt & gen_curr_file.Text & qt
                            d_proc_st5.Start()
                            Dim out_hash As String
                            out_hash = d_proc_st5.StandardOutput.ReadToEnd
                            Dim err_hash As String
                            err_hash = d_proc_st5.StandardError.ReadToEnd
                            d_proc_st5.WaitForExit()
                            d_proc_st5.Close()

                            ' True is -1 in VB, so the Or yields a nonzero value exactly when
                            ' either lowercase "warning" or "error" appears in stderr; other
                            ' stderr text still counts as success.
                            If (InStr(1, err_hash, "warning") > 0 Or InStr(1, err_hash, "error")) <> 0 Then
                                rpt = rpt & gen_curr_file.Text & " - " & Replace(Replace(err_hash, vbCr, " - "), vbLf, " - ") & vbCrLf
                                gen_st5_err_cnt = gen_st5_err_cnt + 1
                            Else
                                out_st5 = out_st5 & out_hash
                                rpt = rpt & gen_curr_file.Text & " - ok" & vbCrLf
                            End If

                        Catch ex As Exception
                            set_error_gen("error: " & ex.Message)
                            Exit For
                        End Try
                    End If
                    Application.DoEvents()
            End Select
        Next

        ' Kept for gen_file_spec in every mode, as in gen_file_ffp.
        spec_st5 = out_st5
        If mode = "st5" AndAlso out_st5 > "" Then
            Try
                create_output_file(spec_file, fil_st5, err_msg)

                If err_msg > "" Then
                    set_error_gen("error: " & err_msg)
                    Exit Sub
                End If

                spec_file.Write(out_st5)
                spec_file.Close()
            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs shntool len once per folder and extension entry, then joins the md5, ffp, st5 and
    ''' length sections into one text file inside fld_to_use.
    ''' </summary>
    Public Sub gen_file_spec(ByRef rpt As String, ByVal fld_to_use As String, ByVal mode As String)

        'spec
        '----------
        Dim spec_file As StreamWriter
        Dim out_len As String = ""
        Dim out_spec As String = ""
        Dim err_msg As String = ""
        Dim fil_spec As String

        If right_old(fld_to_use, 1) = "\" Then
            fil_spec = fld_to_use
        Else
            fil_spec = fld_to_use & "\"
        End If
        fil_spec = check_output_folder_for_read_only(fil_spec)

        ' In lb_mode a folder whose name starts with "bd" gets "lbdir-<name>.txt", e.g. "bd1234"
        ' gives "lbdir-bd1234.txt"; every other case gets "<name>.spec.txt".
        If lb_mode = True Then
            If Mid(get_just_filename(fld_to_use), 1, 2) = "bd" Then
                fil_spec = fil_spec & "lbdir-" & get_just_filename(fld_to_use)
                fil_spec = fil_spec & ".txt"
            Else
                fil_spec = fil_spec & get_just_filename(fld_to_use)
                fil_spec = fil_spec & ".spec.txt"
            End If
        Else
            fil_spec = fil_spec & get_just_filename(fld_to_use)
            fil_spec = fil_spec & ".spec.txt"
        End If

        add_header_to_rpt(rpt, "spec file gen")

        For ii = 1 To last_gen_fils

            If (gen_cancel.Text = "Canceled" Or err_list_gen > "") = True Then
                Exit Sub
            End If
            Application.DoEvents()

            Dim ext As String
            ' Spec table entries start with a four-character extension ("wav ", "flac", "shn ")
            ' followed by a folder path, so characters 1 to 4 give the extension and character 5
            ' onward gives the folder.
            ext = Mid(gen_fils(ii), 1, 4)

            'get location of subject within folder string
            Dim slash_pos As Integer
            ' The last separator in fld_to_use marks where its parent ends, so the name shown
            ' keeps the folder's own name, e.g. "D:\x\show" with entry "flacD:\x\show\cd1" shows
            ' "show\cd1".
            slash_pos = Math.Max(InStrRev(fld_to_use, "\"), InStrRev(fld_to_use, "/"))
            gen_curr_folder.Text = Mid(gen_fils(ii), 5, Len(gen_fils(ii)) - 4)
            gen_curr_file.Text = Mid(gen_curr_folder.Text, slash_pos + 1, Len(gen_curr_folder.Text) - slash_pos)
            Application.DoEvents()

            'spec_len
            '----------
            Try
                Dim d_proc_len As New System.Diagnostics.Process
                d_proc_len.StartInfo.CreateNoWindow = True
                d_proc_len.StartInfo.RedirectStandardInput = True
                d_proc_len.StartInfo.UseShellExecute = False
                d_proc_len.StartInfo.RedirectStandardOutput = True
                d_proc_len.StartInfo.RedirectStandardError = True
                d_proc_len.StartInfo.FileName = work_folder & "\shntool.exe"
                d_proc_len.StartInfo.WorkingDirectory = gen_curr_folder.Text
                ' RTrim removes the padding, so "shn " becomes "len *.shn", measured in that
                ' entry's folder.
                d_proc_len.StartInfo.Arguments = "len *." & RTrim(ext)
                d_proc_len.Start()
                Dim outstdoutput As String
                outstdoutput = d_proc_len.StandardOutput.ReadToEnd
                Dim outstderror As String
                outstderror = d_proc_len.StandardError.ReadToEnd
                d_proc_len.WaitForExit()
                d_proc_len.Close()

                If (InStr(1, outstderror, "warning") > 0 Or InStr(1, outstderror, "error")) <> 0 Then
                    rpt = rpt & gen_curr_file.Text & " - " & Replace(Replace(outstderror, vbCr, " - "), vbLf, " - ") & vbCrLf
                    gen_spec_err_cnt = gen_spec_err_cnt + 1
                Else
                    ' Each folder's length table is preceded by a header naming that folder.
                    out_len = out_len & gen_spec_header_add(gen_curr_file.Text, "shntool len") & outstdoutput
                    rpt = rpt & gen_curr_file.Text & " - ok" & vbCrLf
                End If

            Catch ex As Exception
                set_error_gen("error: " & ex.Message)
                Exit For
            End Try
            Application.DoEvents()
        Next

        spec_len = out_len

        'build output text
        out_spec = gen_spec_header_add(get_just_filename(fld_to_use), "md5") & spec_md5
        If spec_ffp > "" Then
            out_spec = out_spec & gen_spec_header_add(get_just_filename(fld_to_use), "ffp")
            out_spec = out_spec & spec_ffp
        End If

        If spec_st5 > "" Then
            out_spec = out_spec & gen_spec_header_add(get_just_filename(fld_to_use), "shntool md5/hash")
            out_spec = out_spec & spec_st5
        End If

        If spec_len > "" Then
            out_spec = out_spec & spec_len
        End If

        If out_spec > "" Then
            ' Three lines of equals signs close the file.
            out_spec = out_spec & "===================" & vbCrLf & "===================" & vbCrLf & "===================" & vbCrLf
        End If

        If out_spec > "" Then
            Try
                create_output_file(spec_file, fil_spec, err_msg)

                If err_msg > "" Then

                    gen_spec_err_cnt = gen_spec_err_cnt + 1
                    set_error_gen("error: " & err_msg)
                    Exit Sub
                End If

                spec_file.Write(out_spec)
                spec_file.Close()
                ' Counts spec files actually written; each failure path raises gen_spec_err_cnt
                ' instead.
                gen_spec_cnt = gen_spec_cnt + 1

            Catch ex As Exception
                gen_spec_err_cnt = gen_spec_err_cnt + 1
                set_error_gen("error: " & ex.Message)
            End Try
        End If
    End Sub

    'Gen or Spec
    '-------------------
    Public Sub gen_add_fil_to_tbl(ByVal fil As String, ByVal mode As String)

        ' At capacity the counter is pushed one past max_gen_fils, so neither this test nor the
        ' next one matches on later calls and the error is recorded only once.
        If last_gen_fils = max_gen_fils Then
            last_gen_fils = last_gen_fils + 1
            set_error_gen("error: more than 1000 files in folder - cannot process all of them")
            Exit Sub
        End If

        If last_gen_fils < max_gen_fils Then
            Dim ext As String
            ext = get_file_extension(fil)

            Select Case ext
                Case "wav"

                    ' Mode decides what enters the table: wav is used by flac, st5 and spec, flac
                    ' by ffp, st5 and spec, and shn by st5 and spec; gen_st5_shn_wav_cnt counts
                    ' the non-flac st5 entries.
                    If mode = "flac" Then
                        'flac
                        last_gen_fils = last_gen_fils + 1
                        gen_fils(last_gen_fils) = fil
                        gen_flac_cnt = gen_flac_cnt + 1
                    End If

                    If mode = "st5" Then
                        'st5 file - wav file
                        'can be used to generate spec
                        last_gen_fils = last_gen_fils + 1
                        gen_fils(last_gen_fils) = fil
                        gen_st5_cnt = gen_st5_cnt + 1
                        gen_st5_shn_wav_cnt = gen_st5_shn_wav_cnt + 1
                    End If

                    If mode = "spec" Then
                        gen_add_fil_to_tbl_for_spec(fil)
                    End If

                Case "flac"

                    If mode = "ffp" Then
                        last_gen_fils = last_gen_fils + 1
                        gen_fils(last_gen_fils) = fil
                        gen_ffp_cnt = gen_ffp_cnt + 1
                    End If

                    If mode = "st5" Then
                        last_gen_fils = last_gen_fils + 1
                        gen_fils(last_gen_fils) = fil
                        gen_st5_cnt = gen_st5_cnt + 1
                    End If

                    If mode = "spec" Then
                        gen_add_fil_to_tbl_for_spec(fil)
                    End If

                Case "shn"

                    'st5 file - shn file
                    'can be used to generate spec

                    If mode = "st5" Then
                        last_gen_fils = last_gen_fils + 1
                        gen_fils(last_gen_fils) = fil
                        gen_st5_cnt = gen_st5_cnt + 1
                        gen_st5_shn_wav_cnt = gen_st5_shn_wav_cnt + 1
                    End If

                    'can be used to generate spec
                    If mode = "spec" Then
                        gen_add_fil_to_tbl_for_spec(fil)
                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Adds one spec entry per distinct folder and extension pair instead of one per file, so
    ''' shntool len runs once for each folder and type.
    ''' </summary>
    Public Sub gen_add_fil_to_tbl_for_spec(ByVal fil As String)

        ' Do spec existence checking based on 4 character extension to sub folder
        Dim fld As String = ""
        Dim ext As String
        Dim idx As Integer
        Dim slash_pos As Integer

        ext = get_file_extension(fil)
        ' Pads three-letter extensions to four characters so gen_file_spec can take characters 1
        ' to 4 as the extension, e.g. "shn" becomes "shn ".
        If Len(ext) = 3 Then ext = ext & " "
        'get location of subject within folder string
        slash_pos = Math.Max(InStrRev(fil, "\"), InStrRev(fil, "/"))
        ' A name with no separator has no folder, and nothing is added.
        If slash_pos > 0 Then
            fld = Mid(fil, 1, slash_pos - 1)
            fld = ext & fld
            ' Linear search for an identical entry; the comparison is repeated after the loop to
            ' tell a match from a scan that ran to the end.
            For idx = 1 To last_gen_fils
                If gen_fils(idx) = fld Then
                    Exit For
                End If
            Next
            If gen_fils(idx) = fld Then Exit Sub
            last_gen_fils = last_gen_fils + 1
            gen_fils(last_gen_fils) = fld
        End If

    End Sub

End Class
