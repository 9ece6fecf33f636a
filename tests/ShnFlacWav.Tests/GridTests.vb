''' <summary>
''' Drives the folder grids of the three work tabs on the shared form through drops, context menus
''' and open-folder menus. folders_of reads column 1, the folder, of each row, while column 0 is the
''' selection tick. Grids keep their rows between tests, so each test first clears the grids it
''' uses.
''' </summary>
Public Class GridTests

    ''' <summary>
    ''' main_form hands back the one form, shared with every other test class.
    ''' </summary>
    Private ReadOnly f As ShnFlacWavForm = main_form()

    Private Function folders_of(ByVal grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Folders dropped on each grid become rows, sorted and without duplicates; files and the
    ''' system folders are left out.
    ''' </summary>
    <Fact>
    Public Sub dropped_folders_fill_each_grid_sorted_once()
        Dim a As String = new_folder("drop_a")
        Dim b As String = new_folder("drop_b")
        Dim svi As String = new_folder("System Volume Information")
        Dim recycle As String = new_folder("$RECYCLE.BIN")
        File.WriteAllText(Path.Combine(root, "drop.txt"), "")
        ' a is already in each grid and comes again in the drop, so it must not become a second
        ' row. b is dropped before a so that the order checks the sort.
        For Each grid As DataGridView In {f.test_DataGridView, f.gen_DataGridView, f.wav_DataGridView}
            grid.Rows.Clear()
            grid.Rows.Add(-1, a)
            raise(grid, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {b, a, svi, recycle, Path.Combine(root, "drop.txt")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            ' The loop pumps messages for up to five seconds until a second row appears, so rows
            ' the drop adds after OnDragDrop returns are still seen.
            Dim until As Date = Now.AddSeconds(5)
            Do While grid.Rows.Count < 2 And Now < until
                Application.DoEvents()
            Loop
            Application.DoEvents()
            Assert.Equal({a, b}, folders_of(grid))
        Next
    End Sub

    ''' <summary>The context menus tick, clear and copy rows between the grids, sort the wav grid and set its flags.</summary>
    <Fact>
    Public Sub context_menus_tick_clear_copy_sort_and_set_flags()
        ' By folder name these sort as names 0, 2, 1, but by full path under a, m and z they sort
        ' as names 1, 2, 0, so the two sort menus give different orders.
        Dim names() As String = {Path.Combine(root, "z", "a-show"), Path.Combine(root, "a", "c-show"), Path.Combine(root, "m", "b-show")}
        f.MainTab.SelectedTab = f.test_tab
        f.test_DataGridView.Rows.Clear()
        f.gen_DataGridView.Rows.Clear()
        f.wav_DataGridView.Rows.Clear()
        f.wav_auto_off.Checked = True
        For Each n As String In names
            f.test_DataGridView.Rows.Add(-1, n)
        Next
        f.sort_test_dgv_remove_dups()

        f.SetAllSelColumnUnSelectedToolStripMenuItem.PerformClick()
        ' After the sort, row 1 is m/b-show, so clearing the selected rows leaves names 1 and 0.
        f.test_DataGridView.Rows(1).Cells(0).Value = True
        f.test_clear_sel.PerformClick()
        Assert.Equal({names(1), names(0)}, folders_of(f.test_DataGridView))
        f.SetAllSelColumnSelectedToolStripMenuItem.PerformClick()
        f.CopySelectedTestGridRowsToWavGridToolStripMenuItem.PerformClick()
        f.CopySelectedTestGridRowsToGenGridToolStripMenuItem.PerformClick()
        ' Copying the wav grid to the Generate grid brings all three back, sorted, with the two
        ' already copied not repeated.
        f.wav_DataGridView.Rows.Add(-1, names(2), 0, 0, "", "", "", "b-show")
        f.wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem.PerformClick()
        Assert.Equal({names(1), names(2), names(0)}, folders_of(f.gen_DataGridView))

        f.SortGridByJustFolderNameToolStripMenuItem.PerformClick()
        Assert.Equal({names(0), names(2), names(1)}, folders_of(f.wav_DataGridView))
        f.SortGridByFullFolderNameToolStripMenuItem.PerformClick()
        Assert.Equal({names(1), names(2), names(0)}, folders_of(f.wav_DataGridView))

        f.wav_set_spec.Checked = True
        f.wav_set_dgf.Checked = False
        ' These two menus copy the spec and dgf boxes above the wav grid into every row's cell.
        f.wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem.PerformClick()
        f.wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem.PerformClick()
        Assert.All(f.wav_DataGridView.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal({True, False}, {CBool(r.Cells("wav_dgv_spec").Value), CBool(r.Cells("wav_dgv_dgf").Value)}))

        f.test_clear_all.PerformClick()
        Assert.Equal(0, f.test_DataGridView.Rows.Count)
    End Sub

    ''' <summary>
    ''' The context menus open a row's folder or its output folder; here Mono can't, and says which.
    ''' With no row they do nothing.
    ''' </summary>
    <Fact>
    Public Sub open_folder_menus_open_the_row_and_output_folders()
        f.test_DataGridView.Rows.Clear()
        ' No answer is queued yet, so with an empty grid this click has to finish without a
        ' message box.
        f.OpenFolderToolStripMenuItem.PerformClick()

        f.wav_DataGridView.Rows.Clear()
        f.wav_row_add(Path.Combine(root, "open-show"), "")
        f.wav_output_folder.Text = "/music/out"
        f.wav_DataGridView.CurrentCell = f.wav_DataGridView.Rows(0).Cells(1)

        answer_boxes(DialogResult.OK, DialogResult.OK)
        f.wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem.PerformClick()
        f.wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem.PerformClick()

        Assert.StartsWith("error opening folder: " & Path.Combine(root, "open-show") & vbCrLf, messages(0))
        ' The output path is the output folder, a \ and the folder name plus .wavf.
        Assert.StartsWith("error opening folder: /music/out\open-show.wavf" & vbCrLf, messages(1))
    End Sub

End Class
