Public Class WavTests

    Private ReadOnly f As ShnFlacWavForm = main_form()

    ''' <summary>The Make Wavs tab with an empty grid, writing into a new output folder.</summary>
    Private Function wav_tab(ByVal out_name As String, ByVal spec As Boolean, ByVal dgf As Boolean) As String
        f.MainTab.SelectedTab = f.wav_tab
        f.wav_DataGridView.Rows.Clear()
        f.wav_set_spec.Checked = spec
        f.wav_set_dgf.Checked = dgf
        f.wav_set_thru_errors.Checked = False
        f.wav_auto_off.Checked = True
        f.set_dgf_text.Text = Path.Combine(f.work_folder, "digiflawfinder")
        f.wav_output_folder.Text = new_folder(out_name)
        Return f.wav_output_folder.Text
    End Function

    Private Function row_of(ByVal fld As String) As DataGridViewRow
        Return f.wav_DataGridView.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("wav_dgv_from").Value = fld)
    End Function

    ''' <summary>Waits for a DigiFlawFinder started in the folder to write its log.</summary>
    Private Function dgf_log(ByVal fld As String, Optional ByVal seconds As Integer = 3) As String
        Dim log As String = Path.Combine(fld, "digiflawfinder.log")
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until File.Exists(log) OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return If(File.Exists(log), File.ReadAllText(log), Nothing)
    End Function

    ''' <summary>Waits until no DigiFlawFinder of an earlier test runs.</summary>
    Private Sub no_dgf_running()
        Do While Process.GetProcessesByName("digiflawfinder").Length > 0
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' flac and shn files become wavs of the same audio under the .wavf folder; a row with spec
    ''' ticked gets its spec file, and one with dgf ticked has DigiFlawFinder started on it.
    ''' </summary>
    <Fact>
    Public Sub make_wavs_decodes_writes_the_spec_and_starts_dgf()
        no_dgf_running()
        Dim out As String = wav_tab("wav_out", True, True)
        Dim show As String = new_folder("wshow")
        Directory.CreateDirectory(Path.Combine(show, "cd2"))
        write_flac(Path.Combine(show, "01.flac"), 1)
        write_shn(Path.Combine(show, "cd2", "02.shn"), 2)
        f.wav_row_add(show, "")

        answer_boxes(DialogResult.No)
        f.wav_execute.PerformClick()

        Dim wavf As String = Path.Combine(out, "wshow.wavf")
        Assert.Equal(wav_bytes(tone(1)), File.ReadAllBytes(Path.Combine(wavf, "01.wav")))
        Assert.Equal(wav_bytes(tone(2)), File.ReadAllBytes(Path.Combine(wavf, "cd2", "02.wav")))
        Dim row As DataGridViewRow = row_of(show)
        Assert.Equal("2", row.Cells("wav_dgv_wav_cnt").Value)
        Assert.Equal("1", row.Cells("wav_dgv_spec_cnt").Value)
        Assert.Contains("01.flac: done", row.Cells("wav_dgv_msg").Value)
        Assert.Contains("cd2/02.shn: ok", row.Cells("wav_dgv_msg").Value)
        Assert.Contains("=== shntool len for: wshow/cd2", File.ReadAllText(Path.Combine(show, "wshow.spec.txt")))
        Assert.Equal("-sfw " & out & "\wshow.wavf " & show & vbLf, dgf_log(wavf))
    End Sub

    ''' <summary>
    ''' A damaged flac is an error either way; "thru errors" still writes its wav, without it no
    ''' wav is left.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub a_damaged_flac_is_an_error_and_thru_errors_keeps_its_wav(ByVal thru_errors As Boolean)
        Dim out As String = wav_tab("wav_out_damaged", False, False)
        f.wav_set_thru_errors.Checked = thru_errors
        Dim show As String = new_folder("wdamaged")
        write_flac(Path.Combine(show, "01.flac"), 1)
        damage(Path.Combine(show, "01.flac"))
        f.wav_row_add(show, "")

        answer_boxes(DialogResult.OK)
        f.wav_execute.PerformClick()

        Dim row As DataGridViewRow = row_of(show)
        Assert.Equal("1-1", row.Cells("wav_dgv_wav_cnt").Value)
        Assert.Equal(Color.PeachPuff, row.Cells("wav_dgv_wav_cnt").Style.BackColor)
        Assert.Contains("01.flac: ", row.Cells("wav_dgv_msg").Value & "ERROR")
        Assert.Equal(thru_errors, File.Exists(Path.Combine(out, "wdamaged.wavf", "01.wav")))
    End Sub

    <Fact>
    Public Sub an_existing_wav_is_reported_and_counted()
        Dim out As String = wav_tab("wav_out_exists", False, False)
        Dim show As String = new_folder("wexists")
        write_shn(Path.Combine(show, "01.shn"), 1)
        Directory.CreateDirectory(Path.Combine(out, "wexists.wavf"))
        File.WriteAllText(Path.Combine(out, "wexists.wavf", "01.wav"), "")
        f.wav_row_add(show, "")

        answer_boxes(DialogResult.OK)
        f.wav_execute.PerformClick()

        Assert.Contains("01.shn: OUTPUT FILE EXISTS: ", row_of(show).Cells("wav_dgv_msg").Value)
        Assert.Equal("1-1", row_of(show).Cells("wav_dgv_wav_cnt").Value)
    End Sub

    ''' <summary>
    ''' With max concurrent dgf at 2, three rows start two DigiFlawFinders; the timer starts the
    ''' third once they have ended.
    ''' </summary>
    <Fact>
    Public Sub at_most_dgf_max_digiflawfinders_run_at_once()
        no_dgf_running()
        Dim out As String = wav_tab("wav_out_max", False, True)
        f.dgf_max.Text = "2"
        Dim shows As New List(Of String)
        For Each name As String In {"wmax1", "wmax2", "wmax3"}
            shows.Add(new_folder(name))
            write_flac(Path.Combine(shows.Last, "01.flac"), 1)
            f.wav_row_add(shows.Last, "")
        Next

        answer_boxes(DialogResult.No)
        f.wav_execute.PerformClick()

        Assert.NotNull(dgf_log(Path.Combine(out, "wmax1.wavf")))
        Assert.NotNull(dgf_log(Path.Combine(out, "wmax2.wavf")))
        Assert.Null(dgf_log(Path.Combine(out, "wmax3.wavf"), 1))
        Assert.Equal("-sfw " & out & "\wmax3.wavf " & shows(2) & vbLf, dgf_log(Path.Combine(out, "wmax3.wavf"), 15))
    End Sub

    ''' <summary>
    ''' New rows get spec and dgf from the boxes, from the Setup prefixes, and for "bd" folders
    ''' under -lb; auto off leaves only the boxes.
    ''' </summary>
    <Fact>
    Public Sub new_rows_get_spec_and_dgf_from_the_boxes_and_prefixes()
        wav_tab("wav_out_prefix", False, False)
        f.wav_auto_off.Checked = False
        f.autodocument.Text = "gd, ph"
        f.autodigiflawfinder.Text = " PH "
        set_lb_mode(f, -1)
        Try
            For Each name As String In {"gd77", "ph99", "bd1990", "other"}
                f.wav_row_add(Path.Combine(root, name), "")
            Next
            f.wav_auto_off.Checked = True
            f.wav_set_dgf.Checked = True
            f.wav_row_add(Path.Combine(root, "gd78"), "")
        Finally
            set_lb_mode(f, 0)
        End Try

        Dim flags = Function(name As String) {CInt(row_of(Path.Combine(root, name)).Cells("wav_dgv_spec").Value), CInt(row_of(Path.Combine(root, name)).Cells("wav_dgv_dgf").Value)}
        Assert.Equal({-1, 0}, flags("gd77"))
        Assert.Equal({-1, -1}, flags("ph99"))
        Assert.Equal({-1, -1}, flags("bd1990"))
        Assert.Equal({0, 0}, flags("other"))
        Assert.Equal({0, -1}, flags("gd78"))
    End Sub

    ''' <summary>An error in a wav run stops the row and marks it.</summary>
    <Fact>
    Public Sub a_wav_error_stops_and_marks_the_row()
        Dim out As String = wav_tab("wav_out_deep", False, False)
        Dim show As String = new_folder("wdeep")
        write_flac(Path.Combine(show, "01.flac"), 1)
        Directory.CreateDirectory(Path.Combine(show, "1", "2", "3", "4"))
        f.wav_row_add(show, "")

        answer_boxes(DialogResult.OK)
        f.wav_execute.PerformClick()

        Dim row As DataGridViewRow = row_of(show)
        Assert.StartsWith("folder has too many subfolder levels", row.Cells("wav_dgv_msg").Value)
        Assert.Equal(Color.PeachPuff, row.Cells("wav_dgv_from").Style.BackColor)
        Assert.False(Directory.Exists(Path.Combine(out, "wdeep.wavf")))
        Assert.Contains("Folders with error: 1", messages(0))
    End Sub

End Class
