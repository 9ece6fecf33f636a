''' <summary>
''' Runs the Generate tab of the shared main form end to end. Each test builds a show folder under
''' root, fills one grid row through gen_row, queues message-box answers and clicks Execute. It then
''' reads the row's message and count cells, the summary box text and the files written.
''' answer_boxes has to come before the click, because Execute ends in a modal summary box that only
''' a queued answer closes. Settings such as gen_flac_level and lb_mode stay on the one form for all
''' tests, so a test that changes one sets it before the run or puts it back after.
''' </summary>
Public Class GenerateTests

    ''' <summary>A Generate grid row for the folder, on the Generate tab with these boxes ticked.</summary>
    Private Function gen_row(ByVal f As ShnFlacWavForm, ByVal fld As String, ByVal out As String, ByVal ParamArray ticked() As CheckBox) As DataGridViewRow
        f.MainTab.SelectedTab = f.generate_tab
        f.gen_DataGridView.Rows.Clear()
        f.gen_row_add(fld, "")
        f.gen_output_folder.Text = out
        ' Every one of the five output boxes is set, ticked only if passed in, so ticks left by an
        ' earlier test on the shared form can't change what gets written.
        For Each c As CheckBox In {f.gen_set_flac, f.gen_set_ffp, f.gen_set_st5, f.gen_set_md5, f.gen_set_spec}
            c.Checked = ticked.Contains(c)
        Next
        Return f.gen_DataGridView.Rows(0)
    End Function

    ''' <summary>
    ''' A folder of plain wavs with every box ticked gives a .flacf folder with its flacs, .ffp,
    ''' .st5, .md5 and spec file, and the Test tab finds them all good.
    ''' </summary>
    <Fact>
    Public Sub gen_all_writes_flacs_and_lists_that_test_good()
        Dim f As ShnFlacWavForm = main_form()
        Dim show As String = new_folder("gshow")
        Directory.CreateDirectory(Path.Combine(show, "cd2"))
        write_wav(Path.Combine(show, "01.wav"), 1)
        ' One wav at the top and one in cd2 make every list cover a subfolder, which is why the
        ' flac, ffp and st5 counts are 2.
        write_wav(Path.Combine(show, "cd2", "02.wav"), 2)
        Dim out As String = new_folder("gen_out")
        f.gen_flac_level.Text = "8"
        Dim row As DataGridViewRow = gen_row(f, show, out, f.gen_set_flac, f.gen_set_ffp, f.gen_set_st5, f.gen_set_md5, f.gen_set_spec)

        ' No answers the summary box that ends the run, and its text becomes messages(0).
        answer_boxes(DialogResult.No)
        f.gen_execute.PerformClick()

        Dim flacf As String = Path.Combine(out, "gshow.flacf")
        Assert.Matches("01.wav: wrote \d+ bytes, ratio=[\d.]+ - ok", row.Cells("gen_dgv_msg").Value)
        ' A bare 2 with no -n suffix means both files passed, while the md5 and spec cells each
        ' read 1.
        Assert.Equal({"2", "2", "2", "1", "1"}, {"gen_dgv_flac_cnt", "gen_dgv_ffp_cnt", "gen_dgv_st5_cnt", "gen_dgv_md5_cnt", "gen_dgv_spec_cnt"}.Select(Function(c) CStr(row.Cells(c).Value)).ToArray())
        Assert.Contains("Folders Processed: 1", messages(0))
        ' ffp lines are name:hash with / in subfolder paths, checked against audio_md5 of the
        ' number each wav was written with.
        Assert.Equal("01.flac:" & audio_md5(1) & vbCrLf & "cd2/02.flac:" & audio_md5(2) & vbCrLf, File.ReadAllText(Path.Combine(flacf, "gshow.ffp")))
        Assert.Equal(audio_md5(1) & "  [shntool]  01.flac" & vbCrLf & audio_md5(2) & "  [shntool]  cd2/02.flac" & vbCrLf, File.ReadAllText(Path.Combine(flacf, "gshow.st5")))
        Dim md5 As String = File.ReadAllText(Path.Combine(flacf, "gshow.md5"))
        ' The md5 list uses \ and the * binary marker and holds the .ffp's own hash, so the ffp
        ' has to be written before the md5 list is made.
        Assert.Contains(md5_of(Path.Combine(flacf, "cd2", "02.flac")) & " *cd2\02.flac" & vbCrLf, md5)
        Assert.Contains(md5_of(Path.Combine(flacf, "gshow.ffp")) & " *gshow.ffp" & vbCrLf, md5)
        ' The spec is named after the .flacf folder plus .spec.txt and quotes the full md5 and st5
        ' text, so it is written after them.
        Dim spec As String = File.ReadAllText(Path.Combine(flacf, "gshow.flacf.spec.txt"))
        Assert.Contains("=== shntool len for: gshow.flacf" & vbCrLf, spec)
        Assert.Contains("=== shntool len for: gshow.flacf/cd2" & vbCrLf, spec)
        Assert.Contains("02.flac", spec)
        Assert.Contains(md5, spec)
        Assert.Contains(audio_md5(2) & "  [shntool]  cd2/02.flac", spec)

        ' The new .flacf folder goes back through the Test tab, so the lists just written must
        ' verify against the flacs beside them.
        f.MainTab.SelectedTab = f.test_tab
        f.test_DataGridView.Rows.Clear()
        f.test_DataGridView.Rows.Add(-1, flacf)
        untick_test_boxes(f)
        answer_boxes(DialogResult.No)
        f.test_execute.PerformClick()
        Dim test_row As DataGridViewRow = f.test_DataGridView.Rows(0)
        ' Each check reports a bare 2: two entries, no failures.
        Assert.Equal({"2", "2", "2"}, {"test_dgv_fs", "test_dgv_md5_fs", "test_dgv_ffp"}.Select(Function(c) CStr(test_row.Cells(c).Value)).ToArray())
        Assert.Contains("Folders Processed: 1" & vbCrLf & "Completion", messages(0))
    End Sub

    ''' <summary>An existing flac is not overwritten: it is reported and counted as an error.</summary>
    <Fact>
    Public Sub an_existing_output_flac_is_an_error()
        Dim f As ShnFlacWavForm = main_form()
        Dim show As String = new_folder("gexists")
        write_wav(Path.Combine(show, "01.wav"), 1)
        Dim out As String = new_folder("gen_out_exists")
        Directory.CreateDirectory(Path.Combine(out, "gexists.flacf"))
        File.WriteAllText(Path.Combine(out, "gexists.flacf", "01.flac"), "")
        Dim row As DataGridViewRow = gen_row(f, show, out, f.gen_set_flac)

        answer_boxes(DialogResult.OK)
        f.gen_execute.PerformClick()

        Assert.Contains("01.wav: OUTPUT FILE EXISTS: ", row.Cells("gen_dgv_msg").Value)
        ' 1-1 reads as one flac handled, one failing, and the failure also shades the cell.
        Assert.Equal("1-1", row.Cells("gen_dgv_flac_cnt").Value)
        Assert.Equal(Color.PeachPuff, row.Cells("gen_dgv_flac_cnt").Style.BackColor)
        ' A length still of 0 shows the existing file was left untouched.
        Assert.Equal(0, New FileInfo(Path.Combine(out, "gexists.flacf", "01.flac")).Length)
    End Sub

    ''' <summary>With flac and ffp ticked, a folder with no wav to convert is no error.</summary>
    <Fact>
    Public Sub a_folder_with_nothing_to_convert_is_no_error()
        Dim f As ShnFlacWavForm = main_form()
        Dim show As String = new_folder("gnowav")
        ' Only a flac is present, so the flac box finds nothing to convert while the ffp box still
        ' has a file to list.
        write_flac(Path.Combine(show, "01.flac"), 1)
        Dim out As String = new_folder("gen_out_nowav")
        Dim row As DataGridViewRow = gen_row(f, show, out, f.gen_set_flac, f.gen_set_ffp)

        answer_boxes(DialogResult.No)
        f.gen_execute.PerformClick()

        Assert.DoesNotContain("error", CStr(row.Cells("gen_dgv_msg").Value))
        Assert.DoesNotContain("Folders with error", messages(0))
    End Sub

    ''' <summary>
    ''' The Setup level 1 to 8 goes to flac; anything else gives level 6. Levels 1 and 2 write
    ''' blocks of 1152 samples, the others 4096 (the STREAMINFO minimum block size).
    ''' </summary>
    <Theory>
    <InlineData("1", 1152)>
    <InlineData("9", 4096)>
    Public Sub the_flac_level_comes_from_setup_else_6(ByVal level As String, ByVal block_size As Integer)
        Dim f As ShnFlacWavForm = main_form()
        Dim show As String = new_folder("glevel")
        write_wav(Path.Combine(show, "01.wav"), 1)
        Dim out As String = new_folder("gen_out_level")
        ' Level 9 lies outside 1 to 8, so it falls back to level 6 and its 4096 block size.
        f.gen_flac_level.Text = level
        gen_row(f, show, out, f.gen_set_flac)

        answer_boxes(DialogResult.No)
        f.gen_execute.PerformClick()

        ' In a flac file, bytes 0-3 are the fLaC marker and 4-7 the STREAMINFO block header, so
        ' bytes 8-9 hold its minimum block size big-endian: 1152 reads as 4*256+128.
        Dim b() As Byte = File.ReadAllBytes(Path.Combine(out, "glevel.flacf", "01.flac"))
        Assert.Equal(block_size, b(8) * 256 + b(9))
    End Sub

    ''' <summary>Under -lb a spec for a folder starting with "bd" is named lbdir-folder.txt.</summary>
    <Fact>
    Public Sub under_lb_a_bd_folder_gets_an_lbdir_spec()
        Dim f As ShnFlacWavForm = main_form()
        Dim show As String = new_folder("bd1977")
        write_flac(Path.Combine(show, "01.flac"), 1)
        ' An empty output folder puts the spec in the show folder itself, where it is read below.
        gen_row(f, show, "", f.gen_set_spec)
        ' lb_mode is private and set by reflection, and the Finally puts it back to 0 so later
        ' tests on the shared form don't run under -lb.
        set_lb_mode(f, -1)
        Try
            answer_boxes(DialogResult.No)
            f.gen_execute.PerformClick()
        Finally
            set_lb_mode(f, 0)
        End Try

        Dim spec As String = File.ReadAllText(Path.Combine(show, "lbdir-bd1977.txt"))
        ' Only spec is ticked, yet the spec carries an ffp section with 01.flac's audio hash.
        Assert.Contains("=== ffp for: bd1977" & vbCrLf & "===================" & vbCrLf & "===================" & vbCrLf & "===================" & vbCrLf & "01.flac:" & audio_md5(1), spec)
    End Sub

    ''' <summary>A list that can't be written in its folder goes to Documents\ShnFlacWav\output.</summary>
    <Fact>
    Public Sub a_list_that_cannot_be_written_goes_to_the_output_folder()
        Dim f As ShnFlacWavForm = main_form()
        Dim show As String = new_folder("gfallback")
        write_flac(Path.Combine(show, "01.flac"), 1)
        ' A folder named gfallback.md5 takes the list's own path, so writing the list there fails.
        Directory.CreateDirectory(Path.Combine(show, "gfallback.md5"))
        Dim row As DataGridViewRow = gen_row(f, show, "", f.gen_set_md5)

        answer_boxes(DialogResult.No)
        f.gen_execute.PerformClick()

        Dim fallback As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "ShnFlacWav", "output", "gfallback.md5")
        Assert.Equal(md5_of(Path.Combine(show, "01.flac")) & " *01.flac" & vbCrLf, File.ReadAllText(fallback))
        ' The count still reads 1, so the fallback write counts as written.
        Assert.Equal("1", row.Cells("gen_dgv_md5_cnt").Value)
    End Sub

End Class
