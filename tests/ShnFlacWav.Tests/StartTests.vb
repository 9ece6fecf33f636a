''' <summary>
''' Checks what the shared form's first start leaves behind, then the pick window fed by the Setup
''' from list and the view_output window that a result cell opens. main_form records loaded_setup
''' and loaded_work_folder right after Show and before it repoints work_folder. These asserts
''' therefore see Load's values whatever test ran first.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub start_loads_settings_creates_temp_and_sets_work_folder()
        Dim f As ShnFlacWavForm = main_form()

        Assert.Equal(New String() {"Make Wavs", "Test", "Generate", "Setup Picks", "Setup"}, f.MainTab.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray())
        ' main_form stored from_folder with a trailing tab, so a list entry of from_folder alone
        ' shows that Load strips it.
        Assert.Equal({"gd, ph", "2", from_folder}, loaded_setup)
        Assert.Equal(from_folder, f.fld(0))
        Assert.Equal(1, f.last_fld)
        Assert.True(Directory.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "ShnFlacWav", "temp")))
        Assert.Equal(Application.StartupPath, loaded_work_folder)
    End Sub

    <Fact>
    Public Sub pick_window_adds_a_subfolder_to_the_current_tab_grid_once()
        Dim f As ShnFlacWavForm = main_form()
        f.MainTab.SelectedTab = f.generate_tab
        f.gen_DataGridView.Rows.Clear()
        f.gen_show_get_folders_tab.PerformClick()
        Dim w As folder_tab_window = forms.folder_tab_window
        Assert.True(w.Visible)
        Assert.Equal(from_folder, w.folder_TabControl.TabPages(0).Text)
        Dim lb As ListBox = w.folder_TabControl.TabPages(0).Controls(0)
        ' The two items are the subfolders main_form created under from_folder.
        Assert.Equal(2, lb.Items.Count)

        lb.SelectedIndex = lb.Items.IndexOf(Path.Combine(from_folder, "gd77-05-08"))
        raise(lb, "OnDoubleClick", EventArgs.Empty)
        ' A second double-click on the same folder must not add a second row.
        raise(lb, "OnDoubleClick", EventArgs.Empty)

        Assert.Equal(1, f.gen_DataGridView.Rows.Count)
        Assert.Equal(Path.Combine(from_folder, "gd77-05-08"), f.gen_DataGridView.Rows(0).Cells("gen_dgv_from").Value)
    End Sub

    <Fact>
    Public Sub result_cell_click_shows_the_message_one_line_a_row()
        Dim f As ShnFlacWavForm = main_form()
        f.test_DataGridView.Rows.Clear()
        f.test_DataGridView.Rows.Add(-1, "/show")
        f.test_DataGridView.Rows(0).Cells("test_dgv_msg").Value = "=== flac file test" & vbCrLf & "01.flac: ok" & vbCrLf & "02.flac: checksum did not match" & vbCrLf & "=== /show/show_mychecksums.txt" & vbCrLf

        raise(f.test_DataGridView, "OnCellClick", New DataGridViewCellEventArgs(2, 0))

        Dim v As view_output = forms.view_output
        Assert.True(v.Visible)
        Dim rows = v.test_output_DataGridView.Rows
        ' Four CRLF-ended lines give four rows, and the trailing CRLF adds no empty one.
        Assert.Equal(4, rows.Count)
        Assert.Equal("02.flac: checksum did not match", rows(2).Cells(0).Value)
        ' Colour follows each line: === headings light blue, ok lines plain, failures peach, and
        ' the _mychecksums heading light green.
        Assert.Equal(Color.LightBlue, rows(0).Cells(0).Style.BackColor)
        Assert.Equal(Color.Empty, rows(1).Cells(0).Style.BackColor)
        Assert.Equal(Color.PeachPuff, rows(2).Cells(0).Style.BackColor)
        Assert.Equal(Color.LightGreen, rows(3).Cells(0).Style.BackColor)
        v.Close()
    End Sub

End Class
