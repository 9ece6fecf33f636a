' Tracks and checks the folders and files for a checksum test, and parses the checksum lines those
' files contain. Folders picked in a dialog, taken as subfolders, or dropped onto the grid are
' first staged in test_dgv_drop_table, 1-based with last_test_dgv_drop_table as the count. Staging
' enables test_timer_dgv, and its tick moves the existing directories into test_DataGridView, then
' sorts the grid and removes duplicates. test_add_fil_to_tbl fills fils and the per-type counters,
' using the path helpers to classify each file. parse_line finds a 32-digit hex checksum in one
' line and tells the line's layout from where it sits.
Imports System
Imports System.IO
Imports System.Security
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Object


Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores fil at the next slot of fils, whose first used index is 1 because the count is raised
    ''' before the store, and counts it by lowercased extension. When the table is exactly full,
    ''' last_fils is pushed one past max_fils and an error is set, so later calls match neither
    ''' branch and are silently dropped. A .txt or .md5 file counts as a checksum file if
    ''' is_mcs_gen_file returns -1. Otherwise it counts as ffp when its name contains "fingerprint"
    ''' or "ffp": "d1ffp.txt" adds to test_ffp_cnt and "d1.txt" adds nothing.
    ''' </summary>
    Public Sub test_add_fil_to_tbl(ByVal fil As String)
        Dim ext As String
        Dim p As Integer
        If (last_fils = max_fils) Then
            last_fils = last_fils + 1
            set_error("error: more than 1000 files in folder - cannot process all of them")
        ElseIf (last_fils < max_fils) Then
            last_fils = last_fils + 1
            fils(last_fils) = fil
            ext = get_file_extension(fil)
            Select Case ext
                Case "ffp"
                    test_ffp_cnt = test_ffp_cnt + 1
                Case "txt", "md5", "fp"
                    If (ext = "txt") Or (ext = "md5") Then
                        If is_mcs_gen_file(fil) = -1 Then
                            test_mycs_cnt = test_mycs_cnt + 1
                        Else
                            ' get_just_filename returns "" for a path with no separator, so a bare
                            ' name never matches here.
                            p = InStr(1, get_just_filename(fil), "fingerprint")
                            If p = 0 Then
                                p = InStr(1, get_just_filename(fil), "ffp")
                            End If
                            If p <> 0 Then
                                test_ffp_cnt = test_ffp_cnt + 1
                            End If
                        End If
                    Else
                        test_ffp_cnt = test_ffp_cnt + 1 '.fp1
                    End If
                Case "flac"
                    test_flac_cnt = test_flac_cnt + 1
                Case "shn"
                    test_shn_cnt = test_shn_cnt + 1
                Case "st5"
                    test_st5_cnt = test_st5_cnt + 1
            End Select
            ' The md5 check runs apart from the first Select, so a non-fingerprint .md5 that
            ' is_mcs_gen_file accepts raises both test_mycs_cnt and test_md5_cnt.
            Select Case ext
                Case "md5"
                    p = InStr(1, get_just_filename(fil), "fingerprint")
                    If p <= 0 Then
                        p = InStr(1, get_just_filename(fil), "ffp")
                        If p <= 0 Then
                            test_md5_cnt = test_md5_cnt + 1
                        End If
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Keeps only the most recent message rather than accumulating them; add_to_err_list is the
    ''' accumulating form.
    ''' </summary>
    Public Sub set_error(ByVal s As String)
        If err_list_test = s Then
            Exit Sub
        End If
        err_list_test = s
    End Sub

    Public Sub set_error_gen(ByVal s As String)
        If err_list_gen = s Then
            Exit Sub
        End If
        err_list_gen = s
    End Sub

    Public Sub set_error_wav(ByVal s As String)
        If err_list_wav = s Then
            Exit Sub
        End If
        err_list_wav = s
    End Sub

    ''' <summary>
    ''' rpt is ByRef, so each call appends a "=== name" line plus CRLF to the caller's report.
    ''' </summary>
    Public Sub add_header_to_rpt(ByRef rpt As String, ByVal fil As String)
        rpt = rpt & "=== " & fil & vbCrLf
    End Sub

    Public Sub add_trailer_to_rpt(ByRef rpt As String)
    End Sub

    ''' <summary>
    ''' Reads one CR-terminated line starting at the 1-based cursor p, then moves p past the CR and
    ''' an optional LF. When no CR remains it sets p to 0 and returns "", so text after the last CR
    ''' is never returned and p = 0 marks the end. Example: "ab" &amp; CR &amp; LF &amp; "cd" with p
    ''' = 1 returns "ab" with p = 4, and the next call returns "" with p = 0. Text using only LF has
    ''' no CR, so it ends at once.
    ''' </summary>
    Public Function get_line(ByVal s As String, ByRef p As Integer) As String
        Dim ln As String = ""
        If s = "" Then
            get_line = ""
            Exit Function
        End If
        Dim p1 As Integer = InStr(p, s, Chr(13))
        If p1 > 0 Then
            ln = Mid(s, p, p1 - p)
            p = p1 + 1
            If Mid(s, p, 1) = Chr(10) Then
                p = p + 1
            End If
            Return ln
        End If
        p = 0
        Return ln
    End Function

    ''' <summary>
    ''' Walks the CR-terminated lines the same way get_line does and keeps the last one, so an
    ''' unterminated tail is ignored: "a" &amp; CR &amp; "b" gives "a".
    ''' </summary>
    Public Function get_last_line(ByVal s As String) As String
        Dim ln As String = ""
        If s = "" Then
            get_last_line = ""
            Exit Function
        End If
        Dim p As Integer = 1
        Dim p1 As Integer
        Do Until p > Len(s) Or p = 0
            p1 = InStr(p, s, Chr(13))
            If p1 > 0 Then
                ln = Mid(s, p, p1 - p)
                p = p1 + 1
                If Mid(s, p, 1) = Chr(10) Then
                    p = p + 1
                End If
            Else
                p = 0
            End If
        Loop
        Return ln
    End Function

    ''' <summary>
    ''' Unlike the readers above, this one falls back to LF when there is no CR, and returns the
    ''' whole string when neither is present.
    ''' </summary>
    Public Function get_first_line(ByVal s As String) As String
        Dim ln As String = ""
        If s = "" Then
            get_first_line = ""
            Exit Function
        End If
        Dim p As Integer = 1
        Dim p1 As Integer = InStr(p, s, Chr(13))
        If p1 > 0 Then
            ln = Mid(s, p, p1 - p)
        Else
            p1 = InStr(p, s, Chr(10))
            If p1 > 0 Then
                ln = Mid(s, p, p1 - p)
            Else
                ln = s
            End If
        End If
        Return ln
    End Function

    ''' <summary>
    ''' Takes the text after the last backslash or slash, so both separators work: "C:\m\x.flac"
    ''' gives "x.flac". A name with no separator, or a path ending in one, gives "".
    ''' </summary>
    Public Function get_just_filename(ByVal fil As String) As String
        Dim p As Integer = Math.Max(InStrRev(fil, "\"), InStrRev(fil, "/"))
        If ((p > 0) And (p < Len(fil))) Then
            get_just_filename = Mid(fil, p + 1, Len(fil) - p)
        Else
            get_just_filename = ""
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Takes the text before the last separator: "C:\m\x.flac" gives "C:\m". A path ending in a
    ''' separator gives "" rather than its folder.
    ''' </summary>
    Public Function get_parent_folder(ByVal fil As String) As String
        Dim p As Integer = Math.Max(InStrRev(fil, "\"), InStrRev(fil, "/"))
        If ((p > 0) And (p < Len(fil))) Then
            get_parent_folder = Mid(fil, 1, p - 1)
        Else
            get_parent_folder = ""
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' The last dot anywhere in the path is used, so "C:\a.b\file" gives "b\file". A trailing dot,
    ''' or no dot at all, gives "".
    ''' </summary>
    Public Function get_file_extension(ByVal fil As String) As String
        Dim p As Integer = InStrRev(fil, ".")
        If ((p > 0) And (p < Len(fil))) Then
            get_file_extension = LCase(Mid(fil, p + 1, Len(fil) - p))
        Else
            get_file_extension = ""
        End If
    End Function

    ''' <summary>
    ''' The duplicate test is a substring search, so msg is also skipped when it appears inside an
    ''' entry that is already listed. Entries are joined with "; ".
    ''' </summary>
    Public Sub add_to_err_list(ByRef err_list As String, ByVal msg As String)
        If InStr(1, err_list, msg) > 0 Then
            Exit Sub
        End If
        If err_list > "" Then
            err_list = err_list & "; "
        End If
        err_list = err_list & msg
    End Sub

    ''' <summary>
    ''' Returns the last ln characters. parse_line uses it with ln = 1 to read the final character.
    ''' </summary>
    Public Function right_old(ByVal s As String, ByVal ln As Integer) As String
        Return Mid(s, Len(s) - ln + 1, ln)
    End Function

    ''' <summary>
    ''' Treats autodigiflawfinder.Text as a comma-separated list of prefixes and returns -1 if s
    ''' starts with any of them. Entries and the start of s are trimmed and lowercased, so with "gd,
    ''' ph" the string "PH1999x" matches. An empty entry, such as one left by a trailing comma, has
    ''' length 0 and matches every s. An empty box returns the default 0.
    ''' </summary>
    Public Function prefix_autodigiflawfinder(ByVal s As String) As Integer
        Dim i As Integer
        Dim v As String
        Dim strt, found_entry As Integer
        strt = 0
        found_entry = 0
        If autodigiflawfinder.Text = "" Then
            Exit Function
        End If
        For i = 1 To Len(autodigiflawfinder.Text)
            Select Case Mid(autodigiflawfinder.Text, i, 1)
                Case ","
                    ' Each comma closes the entry between the previous comma (strt) and this one.
                    ' The final entry has no comma after it and is checked after the loop.
                    v = LCase(RTrim(LTrim(Mid(autodigiflawfinder.Text, strt + 1, i - strt - 1))))
                    If (v = LCase(RTrim(LTrim(Mid(s, 1, Len(v)))))) Then
                        found_entry = -1
                    End If
                    strt = i
            End Select
        Next
        v = LCase(RTrim(LTrim(Mid(autodigiflawfinder.Text, strt + 1, Len(autodigiflawfinder.Text) - strt))))
        If (v = LCase(RTrim(LTrim(Mid(s, 1, Len(v)))))) Then
            found_entry = -1
        End If
        prefix_autodigiflawfinder = found_entry
    End Function

    ''' <summary>
    ''' Same comma-separated prefix match as prefix_autodigiflawfinder, but read from
    ''' autodocument.Text.
    ''' </summary>
    Public Function prefix_autodocument(ByVal s As String) As Integer
        Dim i As Integer
        Dim v As String
        Dim strt, found_entry As Integer
        strt = 0
        found_entry = 0
        If autodocument.Text = "" Then
            Exit Function
        End If
        For i = 1 To Len(autodocument.Text)
            Select Case Mid(autodocument.Text, i, 1)
                Case ","
                    v = LCase(RTrim(LTrim(Mid(autodocument.Text, strt + 1, i - strt - 1))))
                    If (v = LCase(RTrim(LTrim(Mid(s, 1, Len(v)))))) Then
                        found_entry = -1
                    End If
                    strt = i
            End Select
        Next
        v = LCase(RTrim(LTrim(Mid(autodocument.Text, strt + 1, Len(autodocument.Text) - strt))))
        If (v = LCase(RTrim(LTrim(Mid(s, 1, Len(v)))))) Then
            found_entry = -1
        End If
        prefix_autodocument = found_entry
    End Function

    ''' <summary>
    ''' drv is expected without a trailing backslash, such as "D:", because DriveInfo names end in
    ''' "\". Returns -1 for a CD-ROM and 0 otherwise, stopping at the first drive whose name
    ''' matches.
    ''' </summary>
    Public Function drive_is_cdrom(ByVal drv As String) As Integer
        Dim DI As IO.DriveInfo
        drive_is_cdrom = 0
        For Each DI In System.IO.DriveInfo.GetDrives
            If DI.Name = drv & "\" Then
                If DI.DriveType = IO.DriveType.CDRom Then
                    drive_is_cdrom = -1
                End If
                Exit For
            End If
        Next
    End Function

    Private Sub MainTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainTab.Click
    End Sub

    ''' <summary>
    ''' Clicking any of these tabs brings folder_tab_window up in front.
    ''' </summary>
    Private Sub Main_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles test_tab.Click, gen_show_get_folders_tab.Click, wav_show_get_folders_tab.Click, test_show_get_folders_tab.Click, generate_tab.Click, wav_tab.Click
        folder_tab_window.Show()
        folder_tab_window.BringToFront()
    End Sub

    Private Sub test_clear_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles test_clear_all.Click
        Me.Cursor = Cursors.WaitCursor
        test_DataGridView.Rows.Clear()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Removes the rows whose checkbox in column 0 is ticked. i advances only when a row is kept,
    ''' because RemoveAt shifts the later rows up into index i. The bar gains one step per row
    ''' examined, which totals the starting row count set as Maximum.
    ''' </summary>
    Private Sub test_clear_sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles test_clear_sel.Click
        Dim i As Long
        Me.Cursor = Cursors.WaitCursor
        test_ProgressBar.Minimum = 0
        test_ProgressBar.Value = 0
        test_ProgressBar.Maximum = test_DataGridView.Rows.Count
        i = 0
        Do While (i <= test_DataGridView.RowCount - 1)
            If test_DataGridView.Rows(i).Cells(0).Value = True Then
                test_DataGridView.Rows.RemoveAt(i)
            Else
                i = i + 1
            End If
            test_ProgressBar.Value = test_ProgressBar.Value + 1
        Loop
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The browser starts at the selected setup_ListBox1 entry, else the first entry, else the
    ''' Desktop. The chosen folder is staged alone at index 1 with slot 0 unused, and the grid is
    ''' filled later by the timer tick.
    ''' </summary>
    Private Sub test_get_folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles test_get_folder.Click
        Dim folderBrowser As New FolderBrowserDialog
        Dim folder As String = ""
        If setup_ListBox1.SelectedIndex = -1 Then
            If setup_ListBox1.Items.Count = 0 Then
                folderBrowser.RootFolder = Environment.SpecialFolder.Desktop
            Else
                folderBrowser.SelectedPath = setup_ListBox1.Items(0).ToString
            End If
        Else
            If setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString = "" Then
                folderBrowser.RootFolder = Environment.SpecialFolder.Desktop
            Else
                folderBrowser.SelectedPath = setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString
            End If
        End If
        If folderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            folder = folderBrowser.SelectedPath
            last_test_dgv_drop_table = 0
            ReDim test_dgv_drop_table(1)
            last_test_dgv_drop_table = last_test_dgv_drop_table + 1
            test_dgv_drop_table(last_test_dgv_drop_table) = folder
            test_timer_dgv.Enabled = True
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Stages each immediate subfolder of the chosen folder at indexes 1 to count. An enumeration
    ''' error is swallowed, and the timer starts only if at least one path was staged.
    ''' </summary>
    Private Sub test_get_subfolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles test_get_subfolders.Click
        Dim folderBrowser As New FolderBrowserDialog
        Dim folder As String = ""
        Dim subfolder As String
        Dim i, cont As Integer
        Dim new_dg_cnt As Integer
        Dim s As String = ""

        i = 0
        cont = 0
        new_dg_cnt = setup_ListBox1.Items.Count
        If setup_ListBox1.SelectedIndex = -1 Then
            If setup_ListBox1.Items.Count = 0 Then
                folderBrowser.RootFolder = Environment.SpecialFolder.Desktop
            Else
                folderBrowser.SelectedPath = setup_ListBox1.Items(0).ToString
            End If
        Else
            If setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString = "" Then
                folderBrowser.RootFolder = Environment.SpecialFolder.Desktop
            Else
                folderBrowser.SelectedPath = setup_ListBox1.Items(setup_ListBox1.SelectedIndex).ToString
            End If
        End If
        If folderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            folder = folderBrowser.SelectedPath
            last_test_dgv_drop_table = 0
            Try
                ReDim test_dgv_drop_table(My.Computer.FileSystem.GetDirectories(folder).Count)
                For Each subfolder In My.Computer.FileSystem.GetDirectories(folder)
                    last_test_dgv_drop_table = last_test_dgv_drop_table + 1
                    test_dgv_drop_table(last_test_dgv_drop_table) = subfolder
                Next
            Catch ex As Exception
            End Try
        End If
        If last_test_dgv_drop_table > 0 Then
            test_timer_dgv.Enabled = True
        End If
    End Sub

    Private Sub test_execute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles test_execute.Click

        Call test_folders(0)
    End Sub

    ''' <summary>
    ''' A confirmed cancel is expressed only through the button's Text ("Canceled") and its disabled
    ''' state. test_initial_cncl sets both back for the next run.
    ''' </summary>
    Private Sub test_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles test_cancel.Click
        test_cancel.Text = "canceling"
        Dim h As MsgBoxResult = MsgBox("confirm cancel", MsgBoxStyle.YesNo)
        If h = MsgBoxResult.Yes Then
            test_cancel.Text = "Canceled"
            test_cancel.Enabled = False
        Else
            test_cancel.Text = "Cancel"
        End If

    End Sub

    ''' <summary>
    ''' Readies the UI for a run: it enables Cancel, locks the option group, and calls DoEvents so
    ''' the changes paint before the work starts. test_clear_cancel reverses this.
    ''' </summary>
    Public Sub test_initial_cncl()
        test_cancel.Text = "Cancel"
        test_cancel.Enabled = True
        test_GroupBox.Enabled = False
        test_curr_folder.Text = ""
        test_curr_file.Text = ""
        Application.DoEvents()
    End Sub

    Public Sub test_clear_cancel()
        test_cancel.Text = "Cancel"
        test_cancel.Enabled = False
        test_GroupBox.Enabled = True
        test_curr_folder.Text = "folder"
        test_curr_file.Text = "file"
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Ignores header clicks and the first two columns. Any open view_output is closed first so it
    ''' reopens with the new row's folder and message.
    ''' </summary>
    Private Sub test_DataGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles test_DataGridView.CellClick
        If (e.RowIndex > -1) AndAlso (e.ColumnIndex > 1) Then
            If view_output.Visible Then
                view_output.Close()
            End If
            view_output.save_row = e.RowIndex
            view_output.save_grid_foldername = test_DataGridView.Rows(e.RowIndex).Cells(1).Value
            view_output.save_grid_msg = test_DataGridView.Rows(e.RowIndex).Cells("test_dgv_msg").Value
            view_output.Show()
        End If
    End Sub

    ''' <summary>
    ''' Files and folders are both staged from index 1 here; the tick keeps only the paths that are
    ''' existing directories.
    ''' </summary>
    Private Sub test_DataGridView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles test_DataGridView.DragDrop
        last_test_dgv_drop_table = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop, True), String())
            ReDim test_dgv_drop_table(files.Count)
            For Each fil As String In files
                last_test_dgv_drop_table = last_test_dgv_drop_table + 1
                test_dgv_drop_table(last_test_dgv_drop_table) = fil
            Next
            test_timer_dgv.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Offers Copy only for file-system drops. Any exception is swallowed so a bad drag cannot
    ''' break the form.
    ''' </summary>
    Private Sub test_DataGridView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles test_DataGridView.DragOver
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch e1 As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Disables itself first, so it runs once for each staging and does not fire again during the
    ''' grid work. Directories named "System Volume Information" or "$RECYCLE.BIN" are skipped. Each
    ''' other directory gets a row with -1 in checkbox column 0 and its path in column 1. Sorting
    ''' and de-duplication run only if a row was added. The staging table is then emptied.
    ''' </summary>
    Private Sub timer_test_dgv_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles test_timer_dgv.Tick
        Dim a As String = ""
        Dim cdrom_2hold_name As String

        Dim msg As String
        Dim j As Long
        Dim i As Integer

        Dim last_upper_case_idx As Long

        test_timer_dgv.Enabled = False
        cdrom_2hold_name = ""
        j = 0
        last_upper_case_idx = 0
        msg = ""
        For i = 1 To last_test_dgv_drop_table
            a = test_dgv_drop_table(i)
            If Directory.Exists(a) Then
                Select Case get_just_filename(a)
                    Case "System Volume Information"
                    Case "$RECYCLE.BIN"
                    Case Else
                        test_DataGridView.Rows.Add(-1, a)
                        j = j + 1
                End Select
            End If
        Next
        If j > 0 Then
            Call sort_test_dgv_remove_dups()
        End If
        If msg > "" Then
            MsgBox(msg)
        End If
        ReDim test_dgv_drop_table(0)
        last_test_dgv_drop_table = 0
    End Sub

    ''' <summary>
    ''' The ascending sort puts identical paths next to each other, so one pass comparing each row
    ''' with the one before removes duplicates: A, A, B becomes A, B. i advances only when a row is
    ''' kept, since RemoveAt shifts the rest up.
    ''' </summary>
    Public Sub sort_test_dgv_remove_dups()
        Dim i As Long
        test_DataGridView.Sort(test_dgv_folder, ListSortDirection.Ascending)
        i = 1
        Do While (i <= test_DataGridView.RowCount - 1)
            If test_DataGridView.Rows(i).Cells("test_dgv_folder").Value = test_DataGridView.Rows(i - 1).Cells("test_dgv_folder").Value Then
                test_DataGridView.Rows.RemoveAt(i)
            Else
                i = i + 1
            End If
        Loop
    End Sub

    ''' <summary>
    ''' State 0 grows each grid by the form's change from form_width and form_height. Example: a
    ''' base width of 600, form_width of 800 and a form now 1000 wide give a grid 800 wide. State -1
    ''' runs once and moves to -2, which matches neither branch, so nothing resizes until
    ''' first_time_resize becomes 0.
    ''' </summary>
    Private Sub ShnFlacWavForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If first_time_resize = 0 Then
            test_DataGridView.Width = test_grid_width + Me.Width - form_width
            test_DataGridView.Height = test_grid_height + Me.Height - form_height

            gen_DataGridView.Width = gen_grid_width + Me.Width - form_width
            gen_DataGridView.Height = gen_grid_height + Me.Height - form_height

            wav_DataGridView.Width = wav_grid_width + Me.Width - form_width
            wav_DataGridView.Height = wav_grid_height + Me.Height - form_height
        ElseIf first_time_resize = -1 Then
            first_time_resize = -2
            test_grid_width = test_DataGridView.Width
            test_grid_height = test_DataGridView.Height

            gen_grid_width = gen_DataGridView.Width
            gen_grid_height = gen_DataGridView.Height

            wav_grid_width = wav_DataGridView.Width
            wav_grid_height = wav_DataGridView.Height

            ' With a saved size, each grid is set to base - current + saved. Example: a base of
            ' 600, a form 800 wide and a saved width of 1000 give 800. That size becomes the new
            ' base, and the saved size becomes the reference.
            If My.Settings.sfw_height > 0 Then
                form_height = My.Settings.sfw_height
                form_width = My.Settings.sfw_width

                test_DataGridView.Width = test_grid_width - Me.Width + form_width
                test_DataGridView.Height = test_grid_height - Me.Height + form_height
                test_grid_width = test_DataGridView.Width
                test_grid_height = test_DataGridView.Height

                gen_DataGridView.Width = gen_grid_width - Me.Width + form_width
                gen_DataGridView.Height = gen_grid_height - Me.Height + form_height
                gen_grid_width = gen_DataGridView.Width
                gen_grid_height = gen_DataGridView.Height

                wav_DataGridView.Width = wav_grid_width - Me.Width + form_width
                wav_DataGridView.Height = wav_grid_height - Me.Height + form_height
                wav_grid_width = wav_DataGridView.Width
                wav_grid_height = wav_DataGridView.Height
            Else
                form_width = Me.Width
                form_height = Me.Height
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits one checksum line into checksum, fn and type ("s", "m" or "f"), all returning "" when
    ''' no run of 32 hex digits is found. Characters with codes outside 30 to 122 are cut from both
    ''' ends; these include CR, LF and tab, while a space (32) is kept.
    ''' </summary>
    Public Sub parse_line(ByVal s As String, ByRef checksum As String, ByRef fn As String, ByRef type As String)
        Dim i, i2 As Long
        Dim v As String
        Dim hex_strt As Long
        Dim hex_cnt As Long
        Dim hex_fnd As Long

        v = ""
        checksum = ""
        fn = ""
        type = ""
        hex_cnt = 0
        hex_strt = 0
        hex_fnd = 0

        Dim x As Long = 0

        Do Until x = -1
            If s = "" Then Exit Sub
            Select Case Asc(Mid(s, 1, 1))
                Case 30 To 122
                    x = -1
                Case Else
                    s = Mid(s, 2, Len(s) - 1)
            End Select
        Loop

        x = 0
        Do Until x = -1
            If s = "" Then Exit Sub
            Select Case Asc(Mid(s, Len(s), 1))
                Case 30 To 122
                    x = -1
                Case Else
                    s = Mid(s, 1, Len(s) - 1)
            End Select
        Loop

        ' The Try covers lines shorter than six characters, where Mid's start would drop below 1
        ' and throw.
        Try
            If Mid(s, Len(s) - 6 + 1, 6) = "<br />" Then
                s = Mid(s, 1, Len(s) - 6)
            End If
        Catch ex As Exception

        End Try
        ' Finds the first run of 32 consecutive hex digits in either case. A longer run stops at
        ' its 32nd digit, so only its first 32 digits are taken. A filename with such a run ahead
        ' of the checksum would be taken instead.
        For i2 = 1 To Len(s)
            Select Case LCase(Mid(s, i2, 1))
                Case "a" To "f", "0" To "9"
                    hex_cnt = hex_cnt + 1
                    If hex_cnt = 1 Then
                        hex_strt = i2
                    End If
                    If hex_cnt = 32 Then
                        hex_fnd = -1
                    End If
                Case Else
                    hex_cnt = 0
            End Select
            If hex_fnd = -1 Then
                Exit For
            End If
        Next
        If hex_fnd = -1 Then
            fn = ""
            checksum = Mid(s, hex_strt, 32)
            ' The two shntool layouts differ only in spacing, so the name starts at fixed column
            ' 46 or 44. A checksum in column 1 means the name follows after two separator
            ' characters, from column 35. Anything else takes the name before the checksum, less
            ' one separator: "t1.flac: <hex>" gives "t1.flac:", and the colon is cut below.
            i = InStr(1, s, "  [shntool]  ")
            If i > 0 Then   'asc - shntool
                type = "s"
                fn = Mid(s, 46, Len(s) - 45)
            Else
                i = InStr(1, s, " [shntool] ")
                If i > 0 Then ' uni
                    type = "s"
                    fn = Mid(s, 44, Len(s) - 43)
                ElseIf hex_strt = 1 Then ' windows
                    If Len(s) > 32 + 2 Then
                        type = "m"
                        fn = Mid(s, 35, Len(s) - 34)
                    Else
                        fn = ""
                    End If
                Else
                    type = "f"
                    fn = Mid(s, 1, hex_strt - 2)
                End If
            End If
        End If
        If Len(fn) > 1 Then
            Select Case right_old(fn, 1)
                Case ":"
                    fn = Mid(fn, 1, Len(fn) - 1)
            End Select
        End If


    End Sub

    ''' <summary>
    ''' Acts on the folder path held in column 1 of the current row.
    ''' </summary>
    Private Sub OpenFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderToolStripMenuItem.Click
        Dim fil1 As String
        If test_DataGridView.CurrentRow Is Nothing Then Exit Sub ' no row to act on
        fil1 = test_DataGridView.CurrentRow.Cells(1).Value
        open_volume(fil1)
    End Sub

End Class
