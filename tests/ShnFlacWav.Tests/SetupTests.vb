''' <summary>
''' Covers the Setup and Setup Picks tabs on the shared form: saving and reloading settings and the
''' ini file, the pick-list buttons, Reset After, the DigiFlawFinder drop and the help link. Values
''' travel from the setup_ controls into My.Settings or ShnFlacWav.ini under Documents. They come
''' back through load_settings or Reload File, which also copy them into each work tab's boxes and
''' output-folder lists. The pick-list test ends by putting the from list back to from_folder, since
''' later tests rely on it.
''' </summary>
Public Class SetupTests

    Private ReadOnly f As ShnFlacWavForm = main_form()

    ''' <summary>
    ''' Save to File writes here and Reload File reads here, as the round-trip test shows.
    ''' </summary>
    Private Function ini_file() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "ShnFlacWav", "settings", "ShnFlacWav.ini")
    End Function

    Private Sub set_list(ByVal lb As ListBox, ByVal ParamArray items() As String)
        lb.Items.Clear()
        lb.Items.AddRange(items)
    End Sub

    ''' <summary>Save Settings keeps every box and list, and they are back in the controls at the next start.</summary>
    <Fact>
    Public Sub saved_settings_come_back_into_the_controls()
        f.MainTab.SelectedTab = f.setup_tab
        f.setup_test_set_shn.Checked = True
        f.setup_test_set_flac.Checked = False
        f.setup_gen_set_md5.Checked = True
        f.setup_wav_set_dgf.Checked = True
        f.gen_flac_level.Text = "5"
        f.autodigiflawfinder.Text = "ph"
        set_list(f.setup_listbox3, "/wav/to")
        set_list(f.setup_listbox_gen_to, "/gen/to1", "/gen/to2")

        ' Saving also fills gen_output_folder's list from setup_listbox_gen_to and selects its
        ' first entry.
        f.savesettings.PerformClick()
        Assert.Equal({"/gen/to1", "/gen/to2"}, f.gen_output_folder.Items.Cast(Of String).ToArray())
        Assert.Equal("/gen/to1", f.gen_output_folder.Text)

        ' The controls are changed after the save, the work-tab test_shn box included, so the
        ' asserts below pass only if the load restores them.
        f.setup_test_set_shn.Checked = False
        f.test_shn.Checked = False
        f.setup_test_set_flac.Checked = True
        f.gen_flac_level.Text = ""
        f.setup_listbox3.Items.Clear()
        ' Reload rereads the saved settings and drops the in-memory values, and load_settings must
        ' follow it to copy them into the controls.
        settings.Reload()
        f.load_settings()

        Assert.True(f.setup_test_set_shn.Checked)
        ' The Test tab's shn box follows setup_test_set_shn, and gen_set_md5 and wav_set_dgf below
        ' follow their setup_ boxes the same way.
        Assert.True(f.test_shn.Checked)
        Assert.False(f.setup_test_set_flac.Checked)
        Assert.True(f.gen_set_md5.Checked)
        Assert.True(f.wav_set_dgf.Checked)
        Assert.Equal("5", f.gen_flac_level.Text)
        Assert.Equal("ph", f.autodigiflawfinder.Text)
        Assert.Equal("/wav/to", f.setup_listbox3.Items(0))
        ' The wav tab's output folder takes the first entry of setup_listbox3.
        Assert.Equal("/wav/to", f.wav_output_folder.Text)
    End Sub

    ''' <summary>
    ''' Save to File and Reload File bring the setup back, with the gen-to key in either
    ''' spelling; a missing file is reported.
    ''' </summary>
    <Fact>
    Public Sub settings_file_round_trip()
        f.MainTab.SelectedTab = f.setup_tab
        f.setup_test_set_shn.Checked = True
        f.dgf_max.Text = "3"
        set_list(f.setup_listbox_gen_to, "/gen/a")
        f.savetofile.PerformClick()
        Dim ini As String = File.ReadAllText(ini_file())
        ' A ticked box is written as 255, and each line as key, space, = and value.
        Assert.Contains("setup_test_set_shn =255" & Environment.NewLine, ini)
        Assert.Contains("setup_dgf_max =3" & Environment.NewLine, ini)
        ' The key is rewritten in its all-lowercase spelling with a new value, so reading /gen/b
        ' back proves that spelling is accepted.
        File.WriteAllText(ini_file(), ini.Replace("setup_ListBox_gen_to =/gen/a", "setup_listbox_gen_to =/gen/b"))

        f.setup_test_set_shn.Checked = False
        f.dgf_max.Text = "7"
        f.reloadfromfile.PerformClick()

        Assert.True(f.setup_test_set_shn.Checked)
        Assert.Equal("3", f.dgf_max.Text)
        Assert.Equal("/gen/b", f.setup_listbox_gen_to.Items(0))

        File.Delete(ini_file())
        answer_boxes(DialogResult.OK)
        f.reloadfromfile.PerformClick()
        ' The message joins the path with \, so the expected text swaps the / separators for it.
        Assert.Equal("could not find file to load: " & ini_file().Replace("/ShnFlacWav/settings/", "\ShnFlacWav\settings\"), messages(0))
    End Sub

    ''' <summary>Each Setup Picks button acts on the list the radio buttons choose.</summary>
    <Fact>
    Public Sub the_list_buttons_act_on_the_chosen_list()
        f.MainTab.SelectedTab = f.defaults_tab
        Dim a As String = new_folder("pick_a")
        Dim b As String = new_folder("pick_b")
        Dim c As String = new_folder("pick_c")
        File.WriteAllText(Path.Combine(root, "pick.txt"), "")
        For Each choice In {New With {.radio = f.Radio_from, .list = f.setup_ListBox1}, New With {.radio = f.Radio_to, .list = f.setup_listbox3}, New With {.radio = f.Radio_gen_to, .list = f.setup_listbox_gen_to}}
            choice.radio.Checked = True
            Dim lb As ListBox = choice.list
            lb.Items.Clear()
            ' The file in the drop is left out, and the folders keep their drop order until Sort
            ' is clicked.
            raise(lb, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {c, a, Path.Combine(root, "pick.txt"), b}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            Assert.Equal({c, a, b}, lb.Items.Cast(Of String).ToArray())

            f.setip_sort.PerformClick()
            Assert.Equal({a, b, c}, lb.Items.Cast(Of String).ToArray())

            lb.ClearSelected()
            ' Three OK answers close the three boxes: nothing selected, already at top, already at
            ' bottom.
            answer_boxes(DialogResult.OK, DialogResult.OK, DialogResult.OK)
            f.setup_move_up.PerformClick()
            lb.SetSelected(0, True)
            f.setup_move_up.PerformClick()
            ' With a selected at index 0, two moves down give b, a, c and then b, c, a, and the
            ' third finds it already at bottom.
            f.setup_move_down.PerformClick()
            f.setup_move_down.PerformClick()
            f.setup_move_down.PerformClick()
            Assert.Equal({"need to select one item to move", "already at top", "already at bottom"}, messages.ToArray())
            Assert.Equal({b, c, a}, lb.Items.Cast(Of String).ToArray())
            f.setup_move_up.PerformClick()
            Assert.Equal({b, a, c}, lb.Items.Cast(Of String).ToArray())

            ' a is still selected after moving up, so clearing the selection removes it.
            f.setup_clr_sel.PerformClick()
            Assert.Equal({b, c}, lb.Items.Cast(Of String).ToArray())
            f.setup_clr.PerformClick()
            Assert.Equal(0, lb.Items.Count)
        Next
        ' The from radio and list go back to what main_form set, for later tests.
        f.Radio_from.Checked = True
        set_list(f.setup_ListBox1, from_folder)
    End Sub

    ''' <summary>Reset After puts each tab's boxes back to the Setup defaults after its run.</summary>
    <Fact>
    Public Sub reset_after_puts_the_setup_defaults_back()
        ' An empty folder gives each tab a run with nothing to do, so the only visible effect is
        ' the reset that follows it.
        Dim empty As String = new_folder("reset")
        f.setup_test_set_md5.Checked = True
        f.setup_test_set_flac.Checked = False
        f.setup_gen_set_flac.Checked = False
        f.setup_gen_set_st5.Checked = True
        f.setup_wav_set_spec.Checked = True
        f.setup_wav_set_thru_errors.Checked = False

        f.MainTab.SelectedTab = f.test_tab
        f.test_DataGridView.Rows.Clear()
        f.test_DataGridView.Rows.Add(-1, empty)
        f.test_md5.Checked = False
        f.test_flac.Checked = True
        f.test_clear_after.Checked = True
        answer_boxes(DialogResult.No)
        f.test_execute.PerformClick()
        ' After the run each box takes its setup_ value, and Clear After unticks itself.
        Assert.Equal({True, False, False}, {f.test_md5.Checked, f.test_flac.Checked, f.test_clear_after.Checked})

        f.MainTab.SelectedTab = f.generate_tab
        f.gen_DataGridView.Rows.Clear()
        f.gen_row_add(empty, "")
        f.gen_set_flac.Checked = False
        f.gen_set_st5.Checked = False
        f.gen_clear_after.Checked = True
        answer_boxes(DialogResult.No)
        f.gen_execute.PerformClick()
        Assert.Equal({True, False}, {f.gen_set_st5.Checked, f.gen_clear_after.Checked})

        f.MainTab.SelectedTab = f.wav_tab
        f.wav_DataGridView.Rows.Clear()
        f.wav_row_add(empty, "")
        f.wav_output_folder.Text = empty
        f.wav_set_spec.Checked = False
        f.wav_set_thru_errors.Checked = True
        f.wav_clear_after.Checked = True
        answer_boxes(DialogResult.No)
        f.wav_execute.PerformClick()
        Assert.Equal({True, False, False}, {f.wav_set_spec.Checked, f.wav_set_thru_errors.Checked, f.wav_clear_after.Checked})
    End Sub

    ''' <summary>A program dropped on the DigiFlawFinder box becomes it; Help File opens the page shipped beside the program.</summary>
    <Fact>
    Public Sub dgf_program_drop_and_help_page()
        f.MainTab.SelectedTab = f.setup_tab
        ' Of the two dropped paths, the box ends up with the one naming DigiFlawFinder.exe, not
        ' the first.
        raise(f.set_dgf_text, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {"/opt/x/other", "/opt/dff/DigiFlawFinder.exe"}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("/opt/dff/DigiFlawFinder.exe", f.set_dgf_text.Text)

        Assert.Contains("<h2>Generate</h2>", File.ReadAllText(Path.Combine(f.work_folder, "shnflacwav_help.htm")))
        answer_boxes(DialogResult.OK)
        f.Help_File.PerformClick()
        ' work_folder points at the build folder where the page sits, and the message joins it to
        ' the file name with \.
        Assert.Equal("could not open: " & f.work_folder & "\shnflacwav_help.htm", messages(0))
    End Sub

End Class
