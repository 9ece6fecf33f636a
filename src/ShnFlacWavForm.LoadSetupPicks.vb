' Holds the setup-tab and startup logic of the main form: sizing and placing the window, building
' the temp output paths, reading command-line switches and keeping three folder lists ("from",
' "to" and "gen to") editable. The three radio buttons pick which list is active; each handler
' re-checks the radios and acts on that list only, falling back to the gen-to list when neither of
' the first two is checked. Load must run load_settings before it copies setup_ListBox1 into fld,
' so the copy sees whatever the list holds after settings are applied. Drag-and-drop and the
' folder dialog both add folder paths to these lists.
Imports System.IO
Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sorts a listbox's text in place by copying every item's ToString into an array, sorting it,
    ''' then clearing and refilling the box. Items come back as plain strings and selection is lost.
    ''' An empty box gives max_item = -1, a zero-length array, and loops that never run.
    ''' </summary>
    Public Sub sort_listbox(ByRef lbox As ListBox)

        Dim max_item As Integer = lbox.Items.Count - 1
        Dim i As Integer
        Dim temp_array(max_item) As String


        For i = 0 To max_item ' can't do write anything to listbox item on the fly
            temp_array(i) = lbox.Items.Item(i).ToString
        Next

        System.Array.Sort(temp_array)

        lbox.Items.Clear()
        For i = 0 To max_item
            lbox.Items.Add(temp_array(i))
        Next
    End Sub

    ''' <summary>
    ''' Clicking the bare form surface raises the folder tab window above the other controls.
    ''' </summary>
    Private Sub ShnFlacWavForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        folder_tab_window.BringToFront()

    End Sub

    ''' <summary>
    ''' Closing is cancelled only when the test grid still has rows and the user answers No; an
    ''' empty grid closes without asking.
    ''' </summary>
    Private Sub ShnFlacWavForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If test_DataGridView.Rows.Count > 0 Then
            If MsgBox("still have rows in test grid - are you sure you want to cancel?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Grid and form sizes are applied first, and first_time_resize is zeroed, before any other
    ''' setup runs.
    ''' </summary>
    Private Sub ShnFlacWavForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim resize_i As Int32 = 0
        test_DataGridView.Width = test_grid_width
        test_DataGridView.Height = test_grid_height
        gen_DataGridView.Width = gen_grid_width
        gen_DataGridView.Height = gen_grid_height
        wav_DataGridView.Width = wav_grid_width
        wav_DataGridView.Height = wav_grid_height
        Me.Width = form_width
        Me.Height = form_height

        first_time_resize = 0

        ' Both paths go under My Documents\file_root\temp. outerr keeps a quoted copy so a path
        ' with spaces stays one command-line argument; outerr_no_quotes is the same path without
        ' quotes.
        outerr_no_quotes = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\" + file_root + "\temp\" + outerr
        outerr = """"c + outerr_no_quotes + """"c
        outbat = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\" + file_root + "\temp\" + outbat

        make_directory("temp")
        make_directory("temp_doc")
        ' Starting on "from" matches the enabled state set just below: only setup_ListBox1 is
        ' usable until another radio is picked.
        Radio_from.Checked = True

        setup_listbox3.Enabled = False
        setup_listbox_gen_to.Enabled = False
        load_settings()


        Dim app_args As String

        ' Switches must match exactly and are case-sensitive; unknown arguments are ignored. This
        ' loop has to finish before the debug check below picks work_folder.
        For Each app_args In My.Application.CommandLineArgs

            Select Case app_args
                Case "-debug"
                    in_debug_mode = True
                Case "-lb"
                    lb_mode = True
                Case "-ignore_start_positions"
                    ignore_position_mode = True
            End Select
        Next
        Dim fld_tmp_dir As Integer = 0

        ' Copies each "from" folder into fld by index. A VB For loop leaves its counter one past
        ' the end, so with 3 items indices 0 to 2 are filled and last_fld becomes 3; an empty list
        ' gives 0.
        For fld_tmp_dir = 0 To setup_ListBox1.Items.Count - 1

            fld(fld_tmp_dir) = setup_ListBox1.Items.Item(fld_tmp_dir).ToString
        Next

        last_fld = fld_tmp_dir

        ' The window is placed at the top-left first, then moved to the saved position only when
        ' start positions are not ignored and a positive saved height shows settings were stored.
        Me.Location = New System.Drawing.Size(0, 0)
        If in_debug_mode = True Then
            work_folder = "c:\Users\devuser\Documents\shnflacwav"
        Else
            work_folder = Application.StartupPath
        End If
        If ignore_position_mode = False Then
            If My.Settings.sfw_height > 0 Then
                Me.Location = New System.Drawing.Size(My.Settings.sfw_left, My.Settings.sfw_top)
            End If
        End If
        ' The wav tab is recorded as the current page at startup.
        curr_tabpage = wav_tab ' main starts in wav... folder is a sort of popup window

    End Sub

    ''' <summary>
    ''' Each radio handler enables exactly one of the three lists, so clear, sort, move and
    ''' folder-add always act on the list the user can see enabled.
    ''' </summary>
    Private Sub Radio_from_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_from.CheckedChanged

        If Radio_from.Checked = True Then
            setup_listbox3.Enabled = False
            setup_listbox_gen_to.Enabled = False
            setup_ListBox1.Enabled = True
        End If
    End Sub

    Private Sub Radio_to_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_to.CheckedChanged
        If Radio_to.Checked = True Then

            setup_listbox3.Enabled = True
            setup_listbox_gen_to.Enabled = False
            setup_ListBox1.Enabled = False

        End If

    End Sub

    Private Sub Radio_gen_to_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio_gen_to.CheckedChanged

        If Radio_gen_to.Checked = True Then
            setup_listbox3.Enabled = False
            setup_listbox_gen_to.Enabled = True
            setup_ListBox1.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Lets the user pick a single .exe and writes its full path into the given textbox.
    ''' Multiselect is off, so FileNames holds one entry; if the dialog is cancelled the textbox is
    ''' left unchanged. Any exception while copying the name is swallowed.
    ''' </summary>
    Public Sub get_exe(ByRef tbox As TextBox)
        Dim array_cnt As Integer
        Dim file_found_cnt As Integer = 0
        Dim fdlg As New OpenFileDialog
        Dim fbd As New FolderBrowserDialog

        array_cnt = 0
        fdlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyComputer)

        fdlg.Filter = "exe files (*.exe)|*.exe"
        fdlg.FilterIndex = 2

        fdlg.RestoreDirectory = True
        fdlg.Multiselect = False

        If fdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try


                Dim strFileName As String
                For Each strFileName In fdlg.FileNames
                    tbox.Text = strFileName
                Next

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Empties the whole list picked by the radio buttons.
    ''' </summary>
    Private Sub setup_clr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setup_clr.Click
        If Radio_from.Checked = True Then
            setup_ListBox1.Items.Clear()
        ElseIf Radio_to.Checked = True Then
            setup_listbox3.Items.Clear()
        Else
            setup_listbox_gen_to.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Removes every selected item from the active list. SelectedIndices is read in ascending
    ''' order, so each pass removes the highest selected index; lower selected indices stay valid.
    ''' The count is re-read after each removal, and the loop ends when it reaches zero, giving
    ''' index = -1. With items 1 and 4 selected, 4 is removed first, then 1.
    ''' </summary>
    Private Sub setup_clr_sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setup_clr_sel.Click
        Dim index As String
        If Radio_from.Checked = True Then
            index = setup_ListBox1.SelectedItems.Count - 1
            Do Until index = -1
                setup_ListBox1.Items.RemoveAt(setup_ListBox1.SelectedIndices(index))
                index = setup_ListBox1.SelectedItems.Count - 1
            Loop
        ElseIf Radio_to.Checked = True Then
            index = setup_listbox3.SelectedItems.Count - 1
            Do Until index = -1
                setup_listbox3.Items.RemoveAt(setup_listbox3.SelectedIndices(index))
                index = setup_listbox3.SelectedItems.Count - 1
            Loop
        Else
            index = setup_listbox_gen_to.SelectedItems.Count - 1
            Do Until index = -1
                setup_listbox_gen_to.Items.RemoveAt(setup_listbox_gen_to.SelectedIndices(index))
                index = setup_listbox_gen_to.SelectedItems.Count - 1
            Loop
        End If

    End Sub

    ''' <summary>
    ''' The dialog opens at the My Computer root; a cancelled dialog adds nothing.
    ''' </summary>
    Private Sub setup_get_folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setup_get_folder.Click
        ' purpose add user selected folder to the active listbox
        Dim FolderBrowse As New FolderBrowserDialog
        Dim Folderpath As String = ""
        FolderBrowse.RootFolder = Environment.SpecialFolder.MyComputer
        If FolderBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Folderpath = FolderBrowse.SelectedPath
            If Radio_from.Checked = True Then
                setup_ListBox1.Items.Add(Folderpath)
            ElseIf Radio_to.Checked = True Then
                setup_listbox3.Items.Add(Folderpath)
            Else
                setup_listbox_gen_to.Items.Add(Folderpath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Allows a copy drop only when the drag carries Explorer file-drop data; anything else shows
    ''' the no-drop cursor. Errors while reading the data are ignored.
    ''' </summary>
    Private Sub setup_ListBox1_DragOver1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles setup_ListBox1.DragOver
        Try
            'The System.Windows.Forms.IDataObject stores the files/directories.
            If e.Data.GetDataPresent("FileDrop") Then
                e.Effect = DragDropEffects.Copy 'A copy of the item can be dropped in here.
                'A copy is not made on this control
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Adds each dropped path that exists as a directory; dropped files are skipped. Duplicates are
    ''' not checked, so dropping a folder twice lists it twice. The other declared locals are not
    ''' read.
    ''' </summary>
    Private Sub setup_ListBox1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles setup_ListBox1.DragDrop
        Dim s_file_array As String = ""
        Dim file_array_index As Integer = 0
        Dim i As Integer = 0
        Dim listbox_cnt As Integer = setup_ListBox1.Items.Count
        Dim repeat_string As String = ""
        Dim file_array As String()


        If e.Data.GetDataPresent("FileDrop") Then
            ' Passing True lets GetData convert the data, and the result is used as the array of
            ' dropped paths.
            file_array = e.Data.GetData("FileDrop", True)
            For Each s_file_array In file_array

                If Directory.Exists(s_file_array) = True Then
                    setup_ListBox1.Items.Add(s_file_array)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Same drop rule as the "from" list: only file-drop data is accepted.
    ''' </summary>
    Private Sub setup_ListBox3_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles setup_listbox3.DragOver
        Try
            'The System.Windows.Forms.IDataObject stores the files/directories.
            If e.Data.GetDataPresent("FileDrop") Then
                e.Effect = DragDropEffects.Copy 'A copy of the item can be dropped in here.
                'A copy is not made on this control
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the "from" list drop: only existing directories are added, in the order they were
    ''' dropped.
    ''' </summary>
    Private Sub setup_ListBox3_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles setup_listbox3.DragDrop
        Dim s_file_array As String = ""
        Dim file_array_index As Integer = 0
        Dim i As Integer = 0
        Dim listbox_cnt As Integer = setup_listbox3.Items.Count

        Dim repeat_string As String = ""
        Dim file_array As String()


        If e.Data.GetDataPresent("FileDrop") Then
            file_array = e.Data.GetData("FileDrop", True)
            For Each s_file_array In file_array

                If Directory.Exists(s_file_array) = True Then
                    setup_listbox3.Items.Add(s_file_array)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Sorts whichever list the radio buttons select, using sort_listbox.
    ''' </summary>
    Private Sub setip_sort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setip_sort.Click
        If Radio_from.Checked = True Then
            sort_listbox(setup_ListBox1)
        ElseIf Radio_to.Checked = True Then
            sort_listbox(setup_listbox3)
        Else
            sort_listbox(setup_listbox_gen_to)
        End If

    End Sub

    ''' <summary>
    ''' Accepts only file-drop data for the gen-to list.
    ''' </summary>
    Private Sub setup_Listbox_gen_to_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles setup_listbox_gen_to.DragOver
        Try
            'The System.Windows.Forms.IDataObject stores the files/directories.
            If e.Data.GetDataPresent("FileDrop") Then
                e.Effect = DragDropEffects.Copy 'A copy of the item can be dropped in here.
                'A copy is not made on this control
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Adds each dropped directory to the gen-to list, skipping files and paths that do not exist.
    ''' </summary>
    Private Sub setup_Listbox_gen_to_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles setup_listbox_gen_to.DragDrop
        Dim s_file_array As String = ""
        Dim file_array_index As Integer = 0
        Dim i As Integer = 0
        Dim listbox_cnt As Integer = setup_listbox_gen_to.Items.Count
        Dim repeat_string As String = ""
        Dim file_array As String()

        If e.Data.GetDataPresent("FileDrop") Then
            file_array = e.Data.GetData("FileDrop", True)
            For Each s_file_array In file_array

                If Directory.Exists(s_file_array) = True Then
                    setup_listbox_gen_to.Items.Add(s_file_array)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Moves the one selected item up one place in the active list. It refuses when zero or several
    ''' items are selected, or when the item is already first. The item's text is removed and
    ''' reinserted one index higher, then reselected: an item at index 3 ends up selected at index
    ''' 2. Because the text is reinserted with ToString, a non-string item comes back as a string.
    ''' </summary>
    Private Sub setup_move_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setup_move_up.Click
        ' purpose to move up a line in listbox

        Dim inx As String
        Dim move_line As String

        If Radio_from.Checked = True Then
            If setup_ListBox1.SelectedItems.Count <> 1 Then
                MsgBox("need to select one item to move")
                Exit Sub
            End If
            inx = setup_ListBox1.SelectedIndices(0)
            If inx = 0 Then
                MsgBox("already at top")
                Exit Sub
            End If
            move_line = setup_ListBox1.SelectedItems.Item(0).ToString
            setup_ListBox1.Items.RemoveAt(inx)
            setup_ListBox1.Items.Insert(inx - 1, move_line)
            setup_ListBox1.SelectedIndices.Add(inx - 1)

        ElseIf Radio_to.Checked = True Then
            If setup_listbox3.SelectedItems.Count <> 1 Then
                MsgBox("need to select one item to move")
                Exit Sub
            End If
            inx = setup_listbox3.SelectedIndices(0)
            If inx = 0 Then
                MsgBox("already at top")
                Exit Sub
            End If
            move_line = setup_listbox3.SelectedItems.Item(0).ToString
            setup_listbox3.Items.RemoveAt(inx)
            setup_listbox3.Items.Insert(inx - 1, move_line)
            setup_listbox3.SelectedIndices.Add(inx - 1)
        Else
            If setup_listbox_gen_to.SelectedItems.Count <> 1 Then
                MsgBox("need to select one item to move")
                Exit Sub
            End If
            inx = setup_listbox_gen_to.SelectedIndices(0)
            If inx = 0 Then
                MsgBox("already at top")
                Exit Sub
            End If
            move_line = setup_listbox_gen_to.SelectedItems.Item(0).ToString
            setup_listbox_gen_to.Items.RemoveAt(inx)
            setup_listbox_gen_to.Items.Insert(inx - 1, move_line)
            setup_listbox_gen_to.SelectedIndices.Add(inx - 1)
        End If

    End Sub
End Class
