''' <summary>
''' Runs the Test tab over show folders built under root and reads each row's message, its count
''' cells with their colours, and the summary box. test_row adds a folder, sorts and dedups the
''' grid, then finds the row by its folder, since sorting can move it. Tests untick every check box
''' first, because a box left ticked on the shared form would narrow the run to that kind of check.
''' Counts read n when all n entries pass and n-e when e of them fail.
''' </summary>
Public Class TestTabTests

    ''' <summary>A grid row as Get Folder, a drop or the pick window adds it, on the Test tab.</summary>
    Private Function test_row(ByVal f As ShnFlacWavForm, ByVal fld As String) As DataGridViewRow
        f.MainTab.SelectedTab = f.test_tab
        f.test_DataGridView.Rows.Add(-1, fld)
        f.sort_test_dgv_remove_dups()
        Return f.test_DataGridView.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("test_dgv_folder").Value = fld)
    End Function

    ''' <summary>
    ''' A show with good and damaged flac and shn files and md5, ffp and st5 lists, tested as a new
    ''' user does with no box ticked: every kind present is checked.
    ''' </summary>
    <Fact>
    Public Sub test_all_checks_files_and_lists_and_marks_the_row()
        Dim f As ShnFlacWavForm = main_form()
        f.test_DataGridView.Rows.Clear()
        untick_test_boxes(f)
        Dim show As String = new_folder("show")
        write_flac(Path.Combine(show, "01.flac"), 1)
        write_flac(Path.Combine(show, "02.flac"), 2)
        write_shn(Path.Combine(show, "03.shn"), 3)
        write_shn(Path.Combine(show, "04.shn"), 4)
        ' The md5 list also names 08.shn in cd2 and 09.flac, neither of which exists, and the ffp
        ' and st5 lists add the missing 05.flac and 06.shn.
        File.WriteAllText(Path.Combine(show, "show.md5"),
            md5_of(Path.Combine(show, "01.flac")) & " *01.flac" & vbCrLf &
            md5_of(Path.Combine(show, "02.flac")) & " *02.flac" & vbCrLf &
            md5_of(Path.Combine(show, "03.shn")) & " *03.shn" & vbCrLf &
            audio_md5(8) & " *cd2\08.shn" & vbCrLf &
            audio_md5(9) & " *09.flac" & vbCrLf)
        File.WriteAllText(Path.Combine(show, "show.ffp"), "01.flac:" & audio_md5(1) & vbCrLf & "02.flac:" & audio_md5(2) & vbCrLf & "05.flac:" & audio_md5(5) & vbCrLf)
        File.WriteAllText(Path.Combine(show, "show.st5"), audio_md5(1) & "  [shntool]  01.flac" & vbCrLf & audio_md5(3) & "  [shntool]  03.shn" & vbCrLf & audio_md5(4) & "  [shntool]  04.shn" & vbCrLf & audio_md5(6) & "  [shntool]  06.shn" & vbCrLf)
        ' The damage comes after the lists are made, so their hashes are those of the intact
        ' files.
        damage(Path.Combine(show, "02.flac"))
        damage(Path.Combine(show, "04.shn"), 0)
        Dim row As DataGridViewRow = test_row(f, show)

        answer_boxes(DialogResult.OK)
        f.test_execute.PerformClick()

        Dim msg As String = row.Cells("test_dgv_msg").Value
        Assert.Contains("01.flac: ok", msg)
        Assert.Contains("02.flac: state = FLAC__STREAM_DECODER", msg)
        Assert.Contains("03.shn: ok", msg)
        Assert.Matches("04\.shn: .*ajkg", msg)
        Assert.Contains("02.flac: checksum did not match", msg)
        Assert.Contains("cd2\08.shn: file does not exist", msg)
        Assert.Contains("09.flac: file not found", msg)
        Assert.Contains("05.flac: file not found", msg)
        ' 01.flac's st5 entry is skipped because its ffp entry already checked it.
        Assert.Contains("01.flac: skipped", msg)
        Assert.Contains("04.shn: shntool [hash]: warning", msg)
        Assert.Contains("06.shn: file not found", msg)
        ' 4-2 is four audio files with 02.flac and 04.shn failing; 5-3 is five md5 lines with
        ' 02.flac mismatched and 08 and 09 missing.
        Assert.Equal("4-2", row.Cells("test_dgv_fs").Value)
        Assert.Equal("5-3", row.Cells("test_dgv_md5_fs").Value)
        Assert.Equal("6-3", row.Cells("test_dgv_ffp").Value)
        Assert.Equal(Color.PeachPuff, row.Cells("test_dgv_fs").Style.BackColor)
        Assert.Equal(Color.PeachPuff, row.Cells("test_dgv_ffp").Style.BackColor)
        ' One folder with failures counts once in each error line of the summary.
        Assert.Contains("Folders with flac/shn error: 1", messages(0))
        Assert.Contains("Folders with ffp/st5 error: 1", messages(0))
    End Sub

    ''' <summary>
    ''' A folder whose only list is its _mychecksums.txt: md5 and ffp lines are checked, an entry
    ''' already verified is skipped, and the counts are green.
    ''' </summary>
    <Fact>
    Public Sub mychecksums_alone_checks_md5_and_ffp_lines_in_green()
        Dim f As ShnFlacWavForm = main_form()
        f.test_DataGridView.Rows.Clear()
        untick_test_boxes(f)
        Dim show As String = new_folder("mycs")
        write_flac(Path.Combine(show, "01.flac"), 1)
        write_flac(Path.Combine(show, "02.flac"), 2)
        ' 01.flac appears twice as an md5 line, so the second is skipped, and 02.flac's md5 line
        ' carries a wrong hash.
        File.WriteAllText(Path.Combine(show, "mycs_mychecksums.txt"),
            md5_of(Path.Combine(show, "01.flac")) & " *01.flac" & vbCrLf &
            md5_of(Path.Combine(show, "01.flac")) & " *01.flac" & vbCrLf &
            audio_md5(9) & " *02.flac" & vbCrLf &
            "01.flac:" & audio_md5(1) & vbCrLf &
            "02.flac:" & audio_md5(2) & vbCrLf)
        Dim row As DataGridViewRow = test_row(f, show)

        answer_boxes(DialogResult.OK)
        f.test_execute.PerformClick()

        Dim msg As String = row.Cells("test_dgv_msg").Value
        Assert.Contains("-- for md5", msg)
        Assert.Contains("01.flac: skipped", msg)
        Assert.Contains("02.flac: checksum did not match", msg)
        Assert.Contains("-- for ffp/st5", msg)
        ' 2-1 means the two md5 lines were checked with 02.flac failing, and the two ffp lines
        ' both pass, giving a bare 2; the cells are green here.
        Assert.Equal("2-1", row.Cells("test_dgv_md5_fs").Value)
        Assert.Equal("2", row.Cells("test_dgv_ffp").Value)
        Assert.Equal(Color.Green, row.Cells("test_dgv_md5_fs").Style.ForeColor)
        Assert.Equal(Color.Green, row.Cells("test_dgv_ffp").Style.ForeColor)
    End Sub

    ''' <summary>
    ''' Test Selected tests the ticked rows only; Test Current Row tests the current row, and a
    ''' ticked box limits it to that kind of check.
    ''' </summary>
    <Fact>
    Public Sub test_selected_and_current_row_test_only_their_rows()
        Dim f As ShnFlacWavForm = main_form()
        f.test_DataGridView.Rows.Clear()
        untick_test_boxes(f)
        Dim a As String = new_folder("sel_a")
        Dim b As String = new_folder("sel_b")
        For Each fld As String In {a, b}
            write_flac(Path.Combine(fld, "01.flac"), 1)
            File.WriteAllText(Path.Combine(fld, "x.md5"), md5_of(Path.Combine(fld, "01.flac")) & " *01.flac" & vbCrLf)
        Next
        Dim row_a As DataGridViewRow = test_row(f, a)
        Dim row_b As DataGridViewRow = test_row(f, b)
        ' Row a keeps the tick from -1, while row b is unticked.
        row_b.Cells(0).Value = False

        answer_boxes(DialogResult.No)
        f.test_execute_sel.PerformClick()
        Assert.Equal("1", row_a.Cells("test_dgv_fs").Value)
        Assert.Equal("1", row_a.Cells("test_dgv_md5_fs").Value)
        ' Nothing means row b was never run, not that it passed.
        Assert.Null(row_b.Cells("test_dgv_fs").Value)
        Assert.Contains("Folders Processed: 1", messages(0))

        ' The flac box limits Test Current Row to the file check.
        f.test_flac.Checked = True
        f.test_DataGridView.CurrentCell = row_b.Cells(1)
        answer_boxes(DialogResult.OK)
        f.TestCurrentRowToolStripMenuItem.PerformClick()
        Assert.Equal("Test of Current Row Complete", messages(0))
        Assert.Equal("1", row_b.Cells("test_dgv_fs").Value)
        ' An empty string rather than Nothing shows the row was run with the md5 check left out.
        Assert.Equal("", row_b.Cells("test_dgv_md5_fs").Value)
        ' The box is unticked again so the next test on the shared form checks everything.
        f.test_flac.Checked = False
    End Sub

    <Fact>
    Public Sub a_folder_too_big_or_too_deep_stops_with_its_error()
        Dim f As ShnFlacWavForm = main_form()
        f.test_DataGridView.Rows.Clear()
        Dim big As String = new_folder("big")
        ' 1001 files is one more than the 1000 the message names.
        For i As Integer = 1 To 1001
            File.WriteAllText(Path.Combine(big, i & ".txt"), "")
        Next
        Dim deep As String = new_folder("deep")
        ' Four nested levels below deep trigger the depth error.
        Directory.CreateDirectory(Path.Combine(deep, "1", "2", "3", "4"))
        Dim row_big As DataGridViewRow = test_row(f, big)
        Dim row_deep As DataGridViewRow = test_row(f, deep)

        answer_boxes(DialogResult.OK)
        f.test_execute.PerformClick()

        Assert.StartsWith("error: more than 1000 files in folder", row_big.Cells("test_dgv_msg").Value)
        Assert.StartsWith("folder has too many subfolder levels", row_deep.Cells("test_dgv_msg").Value)
        Assert.Equal(Color.PeachPuff, row_deep.Cells("test_dgv_folder").Style.BackColor)
        ' Both folders count as processing errors in the summary.
        Assert.Contains("Folders with processing error: 2", messages(0))
    End Sub

    <Fact>
    Public Sub parse_line_reads_shntool_hash_first_and_name_first_lines()
        Dim f As ShnFlacWavForm = main_form()
        Dim h As String = audio_md5(1)
        Dim checksum As String = "", fn As String = "", type As String = ""

        ' In a shntool line the hash comes first and the path follows [shntool], with the trailing
        ' CR dropped and the backslash kept; the type is s.
        f.parse_line(h & "  [shntool]  cd1\01.shn" & vbCr, checksum, fn, type)
        Assert.Equal({h, "cd1\01.shn", "s"}, {checksum, fn, type})
        ' Hash, space, * and name make an md5 line, type m.
        f.parse_line(h & " *01.flac", checksum, fn, type)
        Assert.Equal({h, "01.flac", "m"}, {checksum, fn, type})
        ' Name, colon and hash make an ffp line, type f; the leading tab and the trailing break
        ' tag are dropped, and the hash keeps its case.
        f.parse_line(vbTab & "01.flac: " & h.ToUpper() & "<br />", checksum, fn, type)
        Assert.Equal({h.ToUpper(), "01.flac", "f"}, {checksum, fn, type})
        ' With no match, all three ByRef outputs are reset to empty rather than left from the call
        ' before.
        f.parse_line("no checksum here", checksum, fn, type)
        Assert.Equal({"", "", ""}, {checksum, fn, type})
    End Sub

End Class
