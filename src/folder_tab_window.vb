Public Class folder_tab_window

    Private form_width As Long
    Private form_height As Long
    ''' <summary>
    ''' -1 means not yet sized. The first SizeChanged sets -2 and captures the size, and Load then
    ''' sets 0, as in view_output.
    ''' </summary>
    Private first_time_resize As Long = -1

    ''' <summary>
    ''' One tab for each "from" folder that ShnFlacWavForm_Load copied into fld, titled with that
    ''' folder and listing its subfolders.
    ''' </summary>
    Private Sub folder_tab_window_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        Me.Width = form_width
        Me.Height = form_height

        first_time_resize = 0

        For i = 0 To My.Forms.ShnFlacWavForm.last_fld - 1
            Dim tp As New TabPage(My.Forms.ShnFlacWavForm.fld(i))
            Dim lb As New ListBox
            lb.Dock = DockStyle.Fill
            lb.SelectionMode = SelectionMode.MultiExtended
            ' A folder that can't be read gets an empty tab.
            Try
                For Each subfolder As String In My.Computer.FileSystem.GetDirectories(My.Forms.ShnFlacWavForm.fld(i))
                    lb.Items.Add(subfolder)
                Next
            Catch ex As Exception
            End Try
            AddHandler lb.DoubleClick, AddressOf folder_ListBox_DoubleClick
            tp.Controls.Add(lb)
            folder_TabControl.TabPages.Add(tp)
        Next

        If My.Forms.ShnFlacWavForm.ignore_position_mode = 0 Then
            ' A saved height above 0 shows a position was stored earlier.
            If My.Settings.ftw_height > 0 Then
                Me.Location = New Size(My.Settings.ftw_left, My.Settings.ftw_top)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds the picked subfolders to the grid of the main form's current tab, the way the copy
    ''' menus add rows. On the Setup tabs nothing is added.
    ''' </summary>
    Private Sub folder_ListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim main As ShnFlacWavForm = My.Forms.ShnFlacWavForm

        For Each subfolder As String In CType(sender, ListBox).SelectedItems
            If main.curr_tabpage Is main.wav_tab Then
                main.wav_row_add(subfolder, "")
                main.sort_wav_dgv_remove_dups()
            ElseIf main.curr_tabpage Is main.test_tab Then
                main.test_DataGridView.Rows.Add(-1, subfolder)
                main.sort_test_dgv_remove_dups()
            ElseIf main.curr_tabpage Is main.generate_tab Then
                main.gen_row_add(subfolder, "")
                main.sort_gen_dgv_remove_dups()
            End If
        Next

    End Sub

    Private Sub folder_tab_window_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' As in view_output: the saved or current size is captured here for Load to apply.
        If first_time_resize = -1 Then
            first_time_resize = -2

            If My.Settings.ftw_height > 0 Then
                form_height = My.Settings.ftw_height
                form_width = My.Settings.ftw_width
            Else
                form_width = Me.Width
                form_height = Me.Height
            End If
        End If

    End Sub

End Class
