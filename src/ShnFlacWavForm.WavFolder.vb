' Converts FLAC and Shorten files found in a source folder tree into WAV files under an output
' folder, and handles several context-menu and drag-drop actions on the form's grids. wav_folder
' drives one wav grid row: it resets the shared counters and the wav_fils table, collects matching
' files with wav_add_fil_to_tbl down to three subfolder levels, creates the output folder, then
' hands the table to wav_file_wav, which runs flac.exe or shorten.exe per file and appends a line
' per file to the report. Cancellation is signalled by wav_cancel's text reading "Canceled", and
' errors by a non-empty err_list_wav; both are checked between steps, and either one stops the
' row's work. Afterwards the row's cells receive counts, colours and the report text. The menu
' handlers copy ticked rows between grids, tick or untick every gen row, or open a folder.
Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Processes wav grid row j end to end and returns the accumulated report in rpt. Every shared
    ''' counter and the file table are reset first, so totals from a previous row do not carry into
    ''' this one.
    ''' </summary>
    Public Sub wav_folder(ByVal j As Integer _
                 , ByRef rpt As String)

        Dim dgf, idx As Integer

        Dim wfld, wfld_to, wfld_use, drive_in, spec_rpt As String

        Dim dgf_do, spec_do As Integer

        ' dgf_do stays -1 throughout, so the later dgf branch depends only on the row's dgf cell.
        dgf_do = -1
        idx = 0
        dgf = 0
        spec_rpt = ""
        drive_in = ""
        wfld = ""
        wfld_to = ""
        wfld_use = ""
        rpt = ""

        ' Clearing err_list_wav is required here: each loop below stops as soon as it is
        ' non-empty.
        err_list_wav = ""

        last_wav_fils = 0

        wav_fils = Nothing

        ' The table is reallocated with indices 0 to max_wav_fils; wav_add_fil_to_tbl fills it
        ' from index 1, so slot 0 stays empty.
        ReDim wav_fils(max_wav_fils)

        wav_wav_cnt = 0
        wav_spec_cnt = 0
        wav_wav_err_cnt = 0
        wav_spec_err_cnt = 0

        ' These are checkbox cells holding Boolean values. Assigning True to an Integer gives -1,
        ' which is why the tests below compare against -1.
        dgf = wav_DataGridView.Rows(j).Cells("wav_dgv_dgf").Value
        spec_do = wav_DataGridView.Rows(j).Cells("wav_dgv_spec").Value

        ' Fills in the source folder, the output root and the per-row output folder through the
        ' ByRef arguments.
        wav_folder_set_fld_to_use(j, wfld, wfld_to, wfld_use, drive_in)

        If wav_cancel.Text = "Canceled" Then
            Exit Sub
        End If

        Try
            ' Lists the files directly in the source folder. Each loop checks for cancel or a
            ' recorded error before every item, and calls DoEvents so the form stays responsive
            ' and the cancel button can be clicked.
            For Each fileagain As String In My.Computer.FileSystem.GetFiles(wfld)
                If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
                    Exit Sub
                End If
                Application.DoEvents()
                wav_add_fil_to_tbl(fileagain, "wav")
            Next
        Catch ex As System.Exception
            set_error_wav("error: " & ex.Message)
            Exit Sub
        End Try

        ' Three further levels of subfolders are walked by hand, one nested loop per level. A
        ' failure while listing a level records the message and leaves the loop at that level.
        Try
            For Each foldersAgain As String In My.Computer.FileSystem.GetDirectories(wfld)

                If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
                    Exit For
                End If

                Application.DoEvents()

                Try
                    For Each fileagain As String In My.Computer.FileSystem.GetFiles(foldersAgain)
                        If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
                            Exit For
                        End If
                        Application.DoEvents()
                        wav_add_fil_to_tbl(fileagain, "wav")
                    Next

                    Try
                        For Each folder_l_2_Again As String In My.Computer.FileSystem.GetDirectories(foldersAgain)
                            If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
                                Exit For
                            End If
                            Application.DoEvents()

                            Try
                                For Each fileagain As String In My.Computer.FileSystem.GetFiles(folder_l_2_Again)
                                    If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
                                        Exit For
                                    End If
                                    wav_add_fil_to_tbl(fileagain, "wav")
                                Next

                                Try
                                    For Each folder_l_3_Again As String In My.Computer.FileSystem.GetDirectories(folder_l_2_Again)
                                        If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
                                            Exit For
                                        End If
                                        Application.DoEvents()
                                        Try
                                            For Each fileagain As String In My.Computer.FileSystem.GetFiles(folder_l_3_Again)
                                                If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
                                                    Exit For
                                                End If
                                                Application.DoEvents()
                                                wav_add_fil_to_tbl(fileagain, "wav")
                                            Next

                                            ' Folders four levels below the source are not
                                            ' scanned. Instead, each one found records a message
                                            ' through set_error_wav.
                                            For Each folder_l_4_Again As String In My.Computer.FileSystem.GetDirectories(folder_l_3_Again)
                                                If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
                                                    Exit For
                                                End If
                                                Application.DoEvents()
                                                set_error_wav("folder has too many subfolder levels - only looking at files in first 4 levels")
                                            Next

                                        Catch ex As System.Exception
                                            set_error_wav("error: " & ex.Message)
                                            Exit For
                                        End Try
                                    Next
                                Catch ex As System.Exception
                                    set_error_wav("error: " & ex.Message)
                                    Exit For
                                End Try
                            Catch ex As System.Exception
                                set_error_wav("error: " & ex.Message)
                                Exit For
                            End Try
                        Next
                    Catch ex As System.Exception
                        set_error_wav("error: " & ex.Message)
                        Exit For
                    End Try
                Catch ex As System.Exception
                    set_error_wav("error: " & ex.Message)
                    Exit For
                End Try
            Next
        Catch ex As System.Exception
            set_error_wav("error: " & ex.Message)
            Exit Sub
        End Try

        If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
            Exit Sub
        End If

        Application.DoEvents()

        ' Conversion starts only when at least one flac or shn file was found. With none, the
        ' output folder is never created.
        If wav_wav_cnt > 0 And err_list_wav = "" And wav_cancel.Text <> "Canceled" Then

            ' wfld_use is the ".wavf" folder built by wav_folder_set_fld_to_use. wav_file_wav
            ' creates any deeper subfolders itself.
            If Not FileIO.FileSystem.DirectoryExists(wfld_use) Then
                Try
                    FileIO.FileSystem.CreateDirectory(wfld_use)
                Catch ex As System.Exception
                    set_error_wav("error: " & ex.Message)
                End Try
            End If

            ' Conversion runs only if no error is recorded in err_list_wav at this point.
            If err_list_wav = "" Then
                wav_file_wav(rpt, wfld, wfld_use)
            End If

        End If

        If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
            Exit Sub
        End If

        Application.DoEvents()

        ' The spec step runs for a ticked spec cell even when no audio files were found. Its
        ' report text is appended after the conversion lines.
        If spec_do = -1 Then
            gen_folder(j, spec_rpt, -1)
            wav_spec_cnt = wav_spec_cnt + 1
            rpt = rpt & spec_rpt
        End If

        ' The row index is stored before wav_folder_dgf_process runs.
        wav_dgf_cnt_to = j

        If dgf_do = -1 And dgf = -1 Then
            wav_DataGridView.Rows(j).Cells("wav_dgv_dgf").Style.BackColor = Color.LightGreen
            wav_folder_dgf_process()
        End If

        ' The trailer is added after the spec text, so it closes the whole report for the row.
        add_trailer_to_rpt(rpt)

        ' fmt_test_cell formats each count cell from its total and error counts.
        wav_DataGridView.Rows(j).Cells("wav_dgv_wav_cnt").Value = fmt_test_cell(wav_wav_cnt, wav_wav_err_cnt)
        wav_DataGridView.Rows(j).Cells("wav_dgv_spec_cnt").Value = fmt_test_cell(wav_spec_cnt, wav_spec_err_cnt)

        ' The full report, including the header and trailer, goes into the row's message cell.
        wav_DataGridView.Rows(j).Cells("wav_dgv_msg").Value = rpt

        ' wav_tot_err_cnt rises by at most one per category per row, not per failing file. For
        ' example, three failed conversions in one row add 1.
        If wav_wav_err_cnt > 0 Then
            wav_DataGridView.Rows(j).Cells("wav_dgv_wav_cnt").Style.BackColor = Color.PeachPuff
            wav_tot_err_cnt = wav_tot_err_cnt + 1
        Else
            wav_DataGridView.Rows(j).Cells("wav_dgv_wav_cnt").Style.BackColor = Color.Empty
        End If

        If wav_spec_err_cnt > 0 Then
            wav_DataGridView.Rows(j).Cells("wav_dgv_spec_cnt").Style.BackColor = Color.PeachPuff
            wav_tot_err_cnt = wav_tot_err_cnt + 1
        Else
            wav_DataGridView.Rows(j).Cells("wav_dgv_spec_cnt").Style.BackColor = Color.Empty
        End If

        wav_cnt = wav_cnt + 1

    End Sub

    ''' <summary>
    ''' Builds the paths for row j: fld is the row's source folder, fld_to is the output root with
    ''' any trailing backslash removed, and fld_to_use is the folder the conversions write into.
    ''' </summary>
    Public Sub wav_folder_set_fld_to_use(ByVal j As Integer _
                           , ByRef fld As String _
                           , ByRef fld_to As String _
                           , ByRef fld_to_use As String _
                           , ByRef drive_in As String)

        fld = wav_DataGridView.Rows(j).Cells("wav_dgv_from").Value
        fld_to = wav_output_folder.Text

        ' For example, "D:\out\" becomes "D:\out", so joining with "\" below yields a single
        ' separator rather than a doubled one.
        If right_old(fld_to, 1) = "\" Then
            fld_to = Mid(fld_to, 1, Len(fld_to) - 1)
        End If
        fld_to_use = fld_to & "\" & get_just_filename(fld) & ".wavf"

        ' drive_in gets the first two characters of the source, such as "E:" for "E:\music".
        drive_in = Mid(fld, 1, 2)

    End Sub

    ''' <summary>
    ''' Adds one path to wav_fils if its extension is flac or shn. Other files are ignored and not
    ''' counted.
    ''' </summary>
    Public Sub wav_add_fil_to_tbl(ByVal fil As String _
                 , ByVal mode As String)

        Dim ext As String

        ' When the table is already full, the first extra file pushes last_wav_fils past
        ' max_wav_fils and records the error once. Later calls find it above capacity and return
        ' silently.
        If last_wav_fils = max_wav_fils Then
            last_wav_fils = last_wav_fils + 1
            set_error_wav("error: more than 1000 files in folder - cannot process all of them")
            Exit Sub
        End If

        If last_wav_fils >= max_wav_fils Then
            Exit Sub
        End If

        ext = get_file_extension(fil)

        Select Case ext

            ' The two cases do the same thing here; wav_file_wav checks the extension again to
            ' pick the converter.
            Case "flac"

                last_wav_fils = last_wav_fils + 1
                wav_fils(last_wav_fils) = fil
                wav_wav_cnt = wav_wav_cnt + 1

            Case "shn"

                last_wav_fils = last_wav_fils + 1
                wav_fils(last_wav_fils) = fil
                wav_wav_cnt = wav_wav_cnt + 1

        End Select

    End Sub

    ''' <summary>
    ''' Converts each file in wav_fils(1 to last_wav_fils) into a .wav file in a mirrored tree under
    ''' fld_to, keeping each path relative to fld. rpt gets a header, then one line per file.
    ''' </summary>
    Public Sub wav_file_wav(ByRef rpt As String _
                      , ByVal fld As String _
                      , ByVal fld_to As String)

        add_header_to_rpt(rpt, "wav file wav")

        Dim fil_to, ext, optionstr, fld_to_parent As String

        ' A source at a drive root, such as "E:\", ends with its separator, so fld_to gets one too
        ' and the Replaces below keep it between fld_to and the file's path.
        If right_old(fld, 1) = "\" Then fld_to = fld_to & "\"

        If wav_set_thru_errors.Checked Then
            optionstr = flac3_thru_err
        Else
            optionstr = flac3
        End If

        For idx = 1 To last_wav_fils

            If wav_cancel.Text = "Canceled" Or err_list_wav > "" Then
                Exit Sub
            End If

            Application.DoEvents()

            ext = get_file_extension(wav_fils(idx))

            Select Case ext

                Case "flac"

                    wav_curr_folder.Text = get_parent_folder(wav_fils(idx))
                    ' The display name is the path relative to fld. For fld "E:\music\show" (13
                    ' characters) and file "E:\music\show\d1\t01.flac" (25), Mid starts at 15 and
                    ' takes 11 characters, giving "d1\t01.flac".
                    wav_curr_file.Text = Mid(wav_fils(idx), Len(fld) + 2, Len(wav_fils(idx)) - Len(fld) - 1)
                    Application.DoEvents()

                    ' Dropping the last four characters removes "flac" but keeps the dot, so
                    ' "t01.flac" becomes "t01.wav". The shn branch drops three characters for the
                    ' same result.
                    fil_to = Mid(wav_fils(idx), 1, Len(wav_fils(idx)) - 4) & "wav"
                    ' Swapping the source prefix for the output folder mirrors the subfolder
                    ' layout. For example, "E:\music\show\d1\t01.wav" becomes fld_to &
                    ' "\d1\t01.wav".
                    fil_to = Replace(fil_to, fld, fld_to)

                    fld_to_parent = Replace(get_parent_folder(wav_fils(idx)), fld, fld_to)

                    If Not FileIO.FileSystem.DirectoryExists(fld_to_parent) Then
                        Try
                            FileIO.FileSystem.CreateDirectory(fld_to_parent)
                        Catch ex As System.Exception
                            set_error_wav("error: " & ex.Message)
                        End Try
                    End If

                    ' An existing output file is not overwritten; it is reported and counted as an
                    ' error instead.
                    If FileIO.FileSystem.FileExists(fil_to) Then
                        rpt = rpt & wav_curr_file.Text & ": OUTPUT FILE EXISTS: " & fil_to & vbNewLine
                        wav_wav_err_cnt = wav_wav_err_cnt + 1
                    Else
                        Try
                            Dim Proc As New Process
                            ' Redirecting the output streams lets the converter's messages be
                            ' parsed, and it requires UseShellExecute to be False.
                            Proc.StartInfo.CreateNoWindow = True
                            Proc.StartInfo.RedirectStandardInput = True
                            Proc.StartInfo.UseShellExecute = False
                            Proc.StartInfo.RedirectStandardOutput = True
                            Proc.StartInfo.RedirectStandardError = True
                            Proc.StartInfo.FileName = work_folder & "\flac.exe"
                            Proc.StartInfo.WorkingDirectory = wav_curr_folder.Text
                            ' The " -- " ends flac's option parsing, so the source path that
                            ' follows is read as a file name.
                            Proc.StartInfo.Arguments = optionstr & qt & fil_to & qt & " -- " & qt & wav_fils(idx) & qt
                            Proc.Start()
                            ' Both streams are read to the end before WaitForExit, so the text
                            ' parsed below is complete.
                            Dim errOutput = Proc.StandardError.ReadToEnd
                            Dim stdOutput = Proc.StandardOutput.ReadToEnd
                            Proc.WaitForExit()
                            Proc.Close()
                            Application.DoEvents()
                            ' flac writes its status to stderr. The checks below rank "ERROR"
                            ' anywhere first, then "WARNING", then "done" on the last line as
                            ' success. Anything else is a failure, reported with the last line or,
                            ' if that is empty, the whole text.
                            If errOutput > "" Then
                                Dim s_last_ln As String
                                s_last_ln = get_last_line(errOutput)
                                Dim done_pos As Integer
                                done_pos = InStr(1, s_last_ln, "done")
                                Dim warn_pos As Integer
                                warn_pos = InStr(1, errOutput, "WARNING")
                                Dim err_pos As Integer
                                err_pos = InStr(1, errOutput, "ERROR")
                                If err_pos > 0 Then
                                    wav_wav_err_cnt = wav_wav_err_cnt + 1
                                    ' Mid keeps the text from the match up to two characters
                                    ' before the end. For example, with 50 characters and ERROR at
                                    ' position 10, it keeps positions 10 to 48. Line breaks inside
                                    ' become " - " so the entry fits on one report line.
                                    rpt = rpt & wav_curr_file.Text & ": " & Replace(Replace(Mid(errOutput, err_pos, Len(errOutput) - err_pos - 1), vbCr, " - "), vbLf, " - ") & vbNewLine
                                ElseIf warn_pos > 0 Then
                                    wav_wav_err_cnt = wav_wav_err_cnt + 1
                                    rpt = rpt & wav_curr_file.Text & ": " & Replace(Replace(Mid(errOutput, warn_pos, Len(errOutput) - warn_pos - 1), vbCr, " - "), vbLf, " - ") & vbNewLine
                                ElseIf done_pos > 0 Then
                                    ' On success the report shows flac's own last line followed by
                                    ' " - ok", rather than the relative file name.
                                    rpt = rpt & RTrim(s_last_ln) & " - ok" & vbNewLine
                                Else
                                    wav_wav_err_cnt = wav_wav_err_cnt + 1
                                    rpt = rpt & wav_curr_file.Text & ":"
                                    If s_last_ln > "" Then
                                        rpt = rpt & s_last_ln & vbNewLine
                                    Else
                                        rpt = rpt & errOutput & vbNewLine
                                    End If
                                End If
                            Else
                                ' Empty stderr from flac is reported as failed.
                                wav_wav_err_cnt = wav_wav_err_cnt + 1
                                rpt = rpt & wav_curr_file.Text & ": failed - " & stdOutput & vbNewLine
                            End If
                        Catch ex As System.Exception
                            ' A failure to start or run the converter ends the whole conversion
                            ' loop, not just this file.
                            set_error_wav("error: " & ex.Message)
                            Exit Sub
                        End Try
                    End If

                Case "shn"

                    wav_curr_folder.Text = get_parent_folder(wav_fils(idx))
                    wav_curr_file.Text = Mid(wav_fils(idx), Len(fld) + 2, Len(wav_fils(idx)) - Len(fld) - 1)

                    Application.DoEvents()

                    fil_to = Mid(wav_fils(idx), 1, Len(wav_fils(idx)) - 3) & "wav"
                    fil_to = Replace(fil_to, fld, fld_to)

                    fld_to_parent = Replace(get_parent_folder(wav_fils(idx)), fld, fld_to)

                    If Not FileIO.FileSystem.DirectoryExists(fld_to_parent) Then
                        Try
                            FileIO.FileSystem.CreateDirectory(fld_to_parent)
                        Catch ex As System.Exception
                            set_error_wav("error: " & ex.Message)
                        End Try
                    End If

                    If FileIO.FileSystem.FileExists(fil_to) Then
                        rpt = rpt & wav_curr_file.Text & ": OUTPUT FILE EXISTS: " & fil_to & vbNewLine
                        wav_wav_err_cnt = wav_wav_err_cnt + 1
                    Else
                        Try
                            Dim Proc As New Process
                            Proc.StartInfo.CreateNoWindow = True
                            Proc.StartInfo.RedirectStandardInput = True
                            Proc.StartInfo.UseShellExecute = False
                            Proc.StartInfo.RedirectStandardOutput = True
                            Proc.StartInfo.RedirectStandardError = True
                            Proc.StartInfo.FileName = work_folder & "\shorten.exe"
                            Proc.StartInfo.WorkingDirectory = wav_curr_folder.Text
                            ' shorten gets the source first and the output second, the reverse of
                            ' flac's argument order above.
                            Proc.StartInfo.Arguments = " -x  " & qt & wav_fils(idx) & qt & _
                                          " " & qt & fil_to & qt
                            Proc.Start()
                            Dim errOutput = Proc.StandardError.ReadToEnd
                            Dim stdOutput = Proc.StandardOutput.ReadToEnd
                            Proc.WaitForExit()
                            Proc.Close()
                            Application.DoEvents()
                            rpt = rpt & wav_curr_file.Text & ": "
                            ' Unlike flac, any stderr text from shorten counts as an error, and
                            ' only its first line is reported.
                            If errOutput > "" Then
                                rpt = rpt & get_first_line(errOutput) & vbNewLine
                                wav_wav_err_cnt = wav_wav_err_cnt + 1
                            Else
                                rpt = rpt & "ok" & vbNewLine
                            End If
                        Catch ex As System.Exception
                            set_error_wav("error: " & ex.Message)
                            Exit Sub
                        End Try
                    End If

                    Application.DoEvents()

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Each dropped path overwrites the text box, so when several items are dropped the last one
    ''' remains.
    ''' </summary>
    Private Sub wav_output_folder_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles wav_output_folder.DragDrop

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim strings As String() = CType(e.Data.GetData(DataFormats.FileDrop, True), String())

            Dim drag_folder As String

            For Each drag_folder In strings
                wav_output_folder.Text = drag_folder
            Next drag_folder
        End If

    End Sub

    ''' <summary>
    ''' Only file drops show the copy cursor; anything else is refused. Exceptions are swallowed, so
    ''' nothing raised while inspecting the drag data leaves this handler.
    ''' </summary>
    Private Sub wav_output_folder_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles wav_output_folder.DragOver

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try

    End Sub


    ''' <summary>
    ''' Adds the folder of every ticked test grid row to the wav grid. If anything was added, the
    ''' wav grid is then sorted and deduplicated once.
    ''' </summary>
    Private Sub CopySelectedTestGridRowsToWavGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopySelectedTestGridRowsToWavGridToolStripMenuItem.Click

        Dim row, cnt As Integer

        row = 0
        cnt = 0

        ' Moving focus off the grid ends any cell edit in progress, so a checkbox ticked just
        ' before is read as True in the loop below.
        test_clear_sel.Focus()

        For row = 0 To test_DataGridView.Rows.Count - 1
            If test_DataGridView.Rows(row).Cells(0).Value = True Then

                wav_row_add(test_DataGridView.Rows(row).Cells("test_dgv_folder").Value, "")
                cnt = cnt + 1

            End If
        Next

        If cnt > 0 Then
            sort_wav_dgv_remove_dups()
        End If

    End Sub


    ''' <summary>
    ''' Works like the test-to-wav copy, but fills the gen grid and uses the gen grid's own sort and
    ''' dedupe.
    ''' </summary>
    Private Sub CopySelectedTestGridRowsToGenGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopySelectedTestGridRowsToGenGridToolStripMenuItem.Click

        Dim row, cnt As Integer

        row = 0
        cnt = 0

        test_clear_sel.Focus()

        For row = 0 To test_DataGridView.Rows.Count - 1
            If test_DataGridView.Rows(row).Cells(0).Value = True Then

                gen_row_add(test_DataGridView.Rows(row).Cells("test_dgv_folder").Value, "")
                cnt = cnt + 1

            End If
        Next

        If cnt > 0 Then
            sort_gen_dgv_remove_dups()
        End If

    End Sub

    Private Sub gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem.Click

        Dim fld_chosen As String

        ' Leaves without doing anything when the gen grid has no current row.
        If gen_DataGridView.CurrentRow Is Nothing Then Exit Sub ' no row to act on
        ' Takes the source folder of the current gen row and passes it to open_volume.
        fld_chosen = gen_DataGridView.CurrentRow.Cells("gen_dgv_from").Value()

        open_volume(fld_chosen)

    End Sub

    ''' <summary>
    ''' Ticks the column 0 checkbox of every gen row, stopping early if gen_cancel reads "Canceled".
    ''' Calling DoEvents on each row lets a cancel click take effect during the loop.
    ''' </summary>
    Private Sub gen_SetAllSelColumnSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_SetAllSelColumnSelectedToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor

        For idx = 0 To gen_DataGridView.RowCount - 1

            If gen_cancel.Text = "Canceled" Then
                Exit For
            End If

            gen_DataGridView.Rows(idx).Cells(0).Value = True
            Application.DoEvents()

        Next

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Unticks every gen row, with the same cancel check and per-row DoEvents as the tick-all
    ''' handler.
    ''' </summary>
    Private Sub gen_SetAllSelColumnUnSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_SetAllSelColumnUnSelectedToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor

        For idx = 0 To gen_DataGridView.RowCount - 1

            If gen_cancel.Text = "Canceled" Then
                Exit For
            End If

            gen_DataGridView.Rows(idx).Cells(0).Value = False
            Application.DoEvents()

        Next

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub gen_GenCurrentRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_GenCurrentRowToolStripMenuItem.Click

        gen_folders(1)

    End Sub

    ''' <summary>
    ''' Copies the source folders of ticked gen rows to the wav grid, then sorts and deduplicates
    ''' once if any were added.
    ''' </summary>
    Private Sub gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem.Click

        Dim row, cnt As Integer

        row = 0
        cnt = 0

        gen_clear_sel.Focus()

        For row = 0 To gen_DataGridView.Rows.Count - 1
            If gen_DataGridView.Rows(row).Cells(0).Value = True Then

                wav_row_add(gen_DataGridView.Rows(row).Cells("gen_dgv_from").Value, "")
                cnt = cnt + 1

            End If
        Next

        If cnt > 0 Then
            sort_wav_dgv_remove_dups()
        End If

    End Sub

End Class
