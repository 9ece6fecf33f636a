' Runs the main form's settings page: moving entries in its three folder lists, copying control
' values into My.Settings, and writing those settings to or reading them from a key=value text
' file under the user's Documents folder. save_settings is the hub. The save-to-file handler calls
' it first, so the file reflects the current controls. It also uses unload_listbox to turn each
' list box into one tab-joined string. Reloading parses the file back into My.Settings, then calls
' load_settings and saves. load_listbox reverses unload_listbox, splitting such a string back into
' list items.
Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the one selected entry down one place in whichever list the radio buttons choose:
    ''' Radio_from picks setup_ListBox1, Radio_to picks setup_listbox3, and otherwise
    ''' setup_listbox_gen_to is used. The three branches differ only in the list they touch.
    ''' </summary>
    Private Sub setup_move_down_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles setup_move_down.Click
        Dim i As String
        Dim si As String
        If Radio_from.Checked = True Then
            ' Exactly one item must be selected, because the move reads only the first selected
            ' index; none or several stops with a message.
            If setup_ListBox1.SelectedItems.Count <> 1 Then
                MsgBox("need to select one item to move")
                Exit Sub
            End If
            i = setup_ListBox1.SelectedIndices.Item(0)
            ' The last item cannot go lower, so Count - 1 ends the handler before RemoveAt and
            ' Insert run.
            If i = setup_ListBox1.Items.Count - 1 Then
                MsgBox("already at bottom")
                Exit Sub
            End If
            ' The text is read before RemoveAt, since the selection is gone once the item is
            ' removed; the entry is reinserted as a string.
            si = setup_ListBox1.SelectedItems(0).ToString
            setup_ListBox1.Items.RemoveAt(i)
            ' Example: items A, B, C with B selected at index 1; B is removed and inserted at 2,
            ' giving A, C, B.
            setup_ListBox1.Items.Insert(i + 1, si)
            ' Reselecting the moved item at its new index lets repeated clicks keep moving the
            ' same entry down.
            setup_ListBox1.SelectedIndices.Add(i + 1)
        ElseIf Radio_to.Checked = True Then
            If setup_listbox3.SelectedItems.Count <> 1 Then
                MsgBox("need to select one item to move")
                Exit Sub
            End If
            i = setup_listbox3.SelectedIndices.Item(0)
            If i = setup_listbox3.Items.Count - 1 Then
                MsgBox("already at bottom")
                Exit Sub
            End If
            si = setup_listbox3.SelectedItems(0).ToString
            setup_listbox3.Items.RemoveAt(i)
            setup_listbox3.Items.Insert(i + 1, si)
            setup_listbox3.SelectedIndices.Add(i + 1)
        Else
            If setup_listbox_gen_to.SelectedItems.Count <> 1 Then
                MsgBox("need to select one item to move")
                Exit Sub
            End If
            i = setup_listbox_gen_to.SelectedIndices.Item(0)
            If i = setup_listbox_gen_to.Items.Count - 1 Then
                MsgBox("already at bottom")
                Exit Sub
            End If
            si = setup_listbox_gen_to.SelectedItems(0).ToString
            setup_listbox_gen_to.Items.RemoveAt(i)
            setup_listbox_gen_to.Items.Insert(i + 1, si)
            setup_listbox_gen_to.SelectedIndices.Add(i + 1)

        End If
    End Sub
    ''' <summary>
    ''' Hands the set_dgf_text control to get_exe.
    ''' </summary>
    Private Sub set_dgf_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles set_dgf.Click
        get_exe(set_dgf_text)
    End Sub
    ''' <summary>
    ''' Writes every setting to the text file, one "key =value" or "key=value" line each, with the
    ''' key names that reloadfromfile_Click matches.
    ''' </summary>
    Private Sub savetofile_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles savetofile.Click
        ' save_settings runs first so My.Settings holds the values now shown in the controls, not
        ' older saved ones.
        save_settings()
        make_directory("settings")
        ' The path is the same one reloadfromfile_Click reads, so a save followed by a reload
        ' restores these values.
        Dim DestinationFile As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\ShnFlacWav\settings\ShnFlacWav.ini"
        Dim strFile As IO.StreamWriter
        ' CreateText replaces any existing file, so every save rewrites the whole settings file.
        strFile = IO.File.CreateText(DestinationFile)
        strFile.WriteLine("autodigiflawfinder =" & My.Settings.autodigiflawfinder)
        strFile.WriteLine("autodocument =" & My.Settings.autodocument)
        strFile.WriteLine("set_dgf_text =" & My.Settings.set_dgf_text)
        strFile.WriteLine("setup_ListBox1 =" & My.Settings.setup_Listbox1)
        strFile.WriteLine("setup_listbox3 =" & My.Settings.setup_Listbox3)
        strFile.WriteLine("setup_ListBox_gen_to =" & My.Settings.setup_Listbox_gen_to)

        ' The check box flags are stored as bytes; Format with "0" writes them as plain integer
        ' text that Val can parse again on reload.
        strFile.WriteLine("setup_wav_set_spec =" & Format(My.Settings.setup_wav_set_spec, "0"))
        strFile.WriteLine("setup_wav_set_dgf =" & Format(My.Settings.setup_wav_set_dgf, "0"))
        strFile.WriteLine("setup_wav_set_thru_errors =" & Format(My.Settings.setup_wav_set_thru_errors, "0"))
        strFile.WriteLine("setup_dgf_max =" & Format(My.Settings.setup_dgf_max, ""), "0")

        strFile.WriteLine("setup_test_set_flac =" & Format(My.Settings.setup_test_set_flac, "0"))
        strFile.WriteLine("setup_test_set_shn =" & Format(My.Settings.setup_test_set_shn, "0"))
        strFile.WriteLine("setup_test_set_ffp =" & Format(My.Settings.setup_test_set_ffp, "0"))
        strFile.WriteLine("setup_test_set_st5 =" & Format(My.Settings.setup_test_set_st5, "0"))
        strFile.WriteLine("setup_test_set_md5 =" & Format(My.Settings.setup_test_set_md5, "0"))
        strFile.WriteLine("setup_test_set_mycs_ffp =" & Format(My.Settings.setup_test_set_mycs_ffp, "0"))
        strFile.WriteLine("setup_test_set_mycs_md5 =" & Format(My.Settings.setup_test_set_mycs_md5, "0"))

        strFile.WriteLine("setup_gen_set_flac =" & Format(My.Settings.setup_gen_set_flac, "0"))
        strFile.WriteLine("setup_gen_set_ffp =" & Format(My.Settings.setup_gen_set_ffp, "0"))
        strFile.WriteLine("setup_gen_set_md5 =" & Format(My.Settings.setup_gen_set_md5, "0"))
        strFile.WriteLine("setup_gen_set_st5 =" & Format(My.Settings.setup_gen_set_st5, "0"))
        strFile.WriteLine("setup_gen_set_spec =" & Format(My.Settings.setup_gen_set_spec, "0"))
        strFile.WriteLine("setup_gen_flac_level =" & My.Settings.setup_gen_flac_level)
        strFile.WriteLine("sfw_height=" & Format(My.Settings.sfw_height, ""), "0")
        strFile.WriteLine("sfw_width=" & Format(My.Settings.sfw_width, ""), "0")
        strFile.WriteLine("sfw_top=" & Format(My.Settings.sfw_top, ""), "0")
        strFile.WriteLine("sfw_left=" & Format(My.Settings.sfw_left, ""), "0")

        strFile.WriteLine("ftw_height=" & Format(My.Settings.ftw_height, ""), "0")
        strFile.WriteLine("ftw_width=" & Format(My.Settings.ftw_width, ""), "0")
        strFile.WriteLine("ftw_top=" & Format(My.Settings.ftw_top, ""), "0")
        strFile.WriteLine("ftw_left=" & Format(My.Settings.ftw_left, ""), "0")

        strFile.WriteLine("vo_height=" & Format(My.Settings.vo_height, ""), "0")
        strFile.WriteLine("vo_width=" & Format(My.Settings.vo_width, ""), "0")
        strFile.WriteLine("vo_top=" & Format(My.Settings.vo_top, ""), "0")
        strFile.WriteLine("vo_left=" & Format(My.Settings.vo_left, ""), "0")
        strFile.Close()
    End Sub
    ''' <summary>
    ''' Reads the settings file line by line, assigns each recognised key to My.Settings, then
    ''' applies and saves the result. A missing file only shows a message and changes nothing.
    ''' </summary>
    Private Sub reloadfromfile_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles reloadfromfile.Click
        Dim DestinationFile As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\ShnFlacWav\settings\ShnFlacWav.ini"
        If My.Computer.FileSystem.FileExists(DestinationFile) = False Then
            MsgBox("could not find file to load: " & DestinationFile)
            Exit Sub
        End If

        Dim i As Integer
        Dim s As String
        Dim si As String
        Dim sn As String
        Try
            Using sr As New IO.StreamReader(DestinationFile)
            Do While sr.EndOfStream = False
                s = sr.ReadLine
                ' Only the first "=" splits the line, so any "=" after it stays in the value.
                ' Lines with no "=" are skipped.
                i = InStr(s, "=")
                If i > 0 Then
                    ' RTrim strips the space that the writer puts before "=" in keys such as
                    ' "autodigiflawfinder =". The value is everything after "=", with no trimming.
                    si = RTrim(Mid(s, 1, i - 1))
                    sn = Mid(s, (i + 1), Len(s) - i)
                    ' Keys that match no case are ignored, so extra or unknown lines in the file
                    ' cause no error.
                    Select Case si
                        Case "autodigiflawfinder"
                            My.Settings.autodigiflawfinder = sn
                        Case "autodocument"
                            My.Settings.autodocument = sn
                        Case "set_dgf_text"
                            My.Settings.set_dgf_text = sn
                        Case "setup_ListBox1"
                            My.Settings.setup_listbox1 = sn
                        Case "setup_listbox3"
                            My.Settings.setup_listbox3 = sn
                        ' Both spellings of this key are accepted; the writer uses
                        ' "setup_ListBox_gen_to".
                        Case "setup_listbox_gen_to", "setup_ListBox_gen_to"
                            My.Settings.setup_listbox_gen_to = sn

                        ' Val reads the leading number of the text and gives 0 for text that does
                        ' not start with one. A result outside 0 to 255 makes CByte throw, and the
                        ' Catch below handles that.
                        Case "setup_wav_set_spec"
                            My.Settings.setup_wav_set_spec = CByte(Val(sn))
                        Case "setup_wav_set_dgf"
                            My.Settings.setup_wav_set_dgf = CByte(Val(sn))
                        Case "setup_wav_set_thru_errors"
                            My.Settings.setup_wav_set_thru_errors = CByte(Val(sn))
                        Case "setup_test_set_flac"
                            My.Settings.setup_test_set_flac = CByte(Val(sn))
                        Case "setup_test_set_shn"
                            My.Settings.setup_test_set_shn = CByte(Val(sn))
                        Case "setup_test_set_ffp"
                            My.Settings.setup_test_set_ffp = CByte(Val(sn))
                        Case "setup_test_set_st5"
                            My.Settings.setup_test_set_st5 = CByte(Val(sn))
                        Case "setup_test_set_md5"
                            My.Settings.setup_test_set_md5 = CByte(Val(sn))
                        Case "setup_test_set_mycs_ffp"
                            My.Settings.setup_test_set_mycs_ffp = CByte(Val(sn))
                        Case "setup_test_set_mycs_md5"
                            My.Settings.setup_test_set_mycs_md5 = CByte(Val(sn))

                        Case "setup_gen_set_flac"
                            My.Settings.setup_gen_set_flac = CByte(Val(sn))
                        Case "setup_gen_set_ffp"
                            My.Settings.setup_gen_set_ffp = CByte(Val(sn))
                        Case "setup_gen_set_md5"
                            My.Settings.setup_gen_set_md5 = CByte(Val(sn))
                        Case "setup_gen_set_st5"
                            My.Settings.setup_gen_set_st5 = CByte(Val(sn))
                        Case "setup_gen_set_spec"
                            My.Settings.setup_gen_set_spec = CByte(Val(sn))
                        Case "setup_gen_flac_level"
                            My.Settings.setup_gen_flac_level = sn
                        Case "setup_dgf_max"
                            ' The count and the window geometry values go through CInt and CLng
                            ' instead of CByte, so they can hold values larger than a byte.
                            My.Settings.setup_dgf_max = CInt(Val(sn))
                        Case "sfw_height"
                            My.Settings.sfw_height = CLng(Val(sn))
                        Case "sfw_width"
                            My.Settings.sfw_width = CLng(Val(sn))
                        Case "sfw_top"
                            My.Settings.sfw_top = CLng(Val(sn))
                        Case "sfw_left"
                            My.Settings.sfw_left = CLng(Val(sn))
                        Case "vo_height"
                            My.Settings.vo_height = CLng(Val(sn))
                        Case "vo_width"
                            My.Settings.vo_width = CLng(Val(sn))
                        Case "vo_top"
                            My.Settings.vo_top = CLng(Val(sn))
                        Case "vo_left"
                            My.Settings.vo_left = CLng(Val(sn))
                        Case "ftw_height"
                            My.Settings.ftw_height = CLng(Val(sn))
                        Case "ftw_width"
                            My.Settings.ftw_width = CLng(Val(sn))
                        Case "ftw_top"
                            My.Settings.ftw_top = CLng(Val(sn))
                        Case "ftw_left"
                            My.Settings.ftw_left = CLng(Val(sn))

                    End Select
                End If
            Loop
            End Using
            ' This runs only after the whole file is read and the reader is closed. A failure
            ' partway leaves some settings already assigned, but skips load_settings and Save.
            load_settings()
            My.Settings.Save()
        Catch ex As Exception
            MsgBox("error on file: " & DestinationFile)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current control values into My.Settings and saves them, then refills the output
    ''' folder combo box from the saved generate-to list.
    ''' </summary>
    Public Sub save_settings()
        My.Settings.autodigiflawfinder = autodigiflawfinder.Text
        My.Settings.autodocument = autodocument.Text
        My.Settings.set_dgf_text = set_dgf_text.Text

        ' Checked is a Boolean, so CByte stores False as 0 and True as a nonzero byte. The file
        ' writer and reload keep these byte values.
        My.Settings.setup_wav_set_thru_errors = CByte(setup_wav_set_thru_errors.Checked)
        My.Settings.setup_wav_set_dgf = CByte(setup_wav_set_dgf.Checked)
        My.Settings.setup_wav_set_spec = CByte(setup_wav_set_spec.Checked)

        My.Settings.setup_test_set_flac = CByte(setup_test_set_flac.Checked)
        My.Settings.setup_test_set_ffp = CByte(setup_test_set_ffp.Checked)
        My.Settings.setup_test_set_md5 = CByte(setup_test_set_md5.Checked)
        My.Settings.setup_test_set_st5 = CByte(setup_test_set_st5.Checked)
        My.Settings.setup_test_set_shn = CByte(setup_test_set_shn.Checked)
        My.Settings.setup_test_set_mycs_ffp = CByte(setup_test_set_mycs_ffp.Checked)
        My.Settings.setup_test_set_mycs_md5 = CByte(setup_test_set_mycs_md5.Checked)

        My.Settings.setup_gen_set_flac = CByte(setup_gen_set_flac.Checked)
        My.Settings.setup_gen_set_ffp = CByte(setup_gen_set_ffp.Checked)
        My.Settings.setup_gen_set_md5 = CByte(setup_gen_set_md5.Checked)
        My.Settings.setup_gen_set_st5 = CByte(setup_gen_set_st5.Checked)
        My.Settings.setup_gen_set_spec = CByte(setup_gen_set_spec.Checked)
        My.Settings.setup_gen_flac_level = gen_flac_level.Text

        ' Val gives 0 when the text does not start with a number, so a blank box stores 0.
        My.Settings.setup_dgf_max = CInt(Val(dgf_max.Text))

        ' Each list is kept as a single tab-joined string, which load_listbox can split back into
        ' items.
        My.Settings.setup_listbox1 = unload_listbox(setup_ListBox1)
        My.Settings.setup_listbox3 = unload_listbox(setup_listbox3)
        My.Settings.setup_listbox_gen_to = unload_listbox(setup_listbox_gen_to)
        ' Window positions and sizes are kept only when save_pos_siz is checked. A hidden
        ' sub-window keeps the values saved before.
        If save_pos_siz.Checked = True Then
            If folder_tab_window.Visible = True Then
                My.Settings.ftw_height = folder_tab_window.Height
                My.Settings.ftw_width = folder_tab_window.Width
                My.Settings.ftw_top = folder_tab_window.Location.Y
                My.Settings.ftw_left = folder_tab_window.Location.X
            End If
            If view_output.Visible = True Then
                My.Settings.vo_height = view_output.Height
                My.Settings.vo_width = view_output.Width
                My.Settings.vo_top = view_output.Location.Y
                My.Settings.vo_left = view_output.Location.X
            End If
            ' Height, width, top and left of the main form itself are saved whenever the option is
            ' on, whether or not the sub-windows are shown.
            My.Settings.sfw_height = Me.Height
            My.Settings.sfw_width = Me.Width
            My.Settings.sfw_top = Me.Location.Y
            My.Settings.sfw_left = Me.Location.X

        End If
        My.Settings.Save()
        ' The combo box is refilled from the string that was just saved, so it lists the same
        ' folders as setup_listbox_gen_to.
        load_combobox(My.Settings.setup_listbox_gen_to, gen_output_folder)
        ' The first entry is selected only when the list string is not empty, because an empty
        ' list gives the combo box no index 0.
        If My.Settings.setup_listbox_gen_to > "" Then
            gen_output_folder.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Joins the items with a tab after each one, so the result ends in a tab. Example: items "a"
    ''' and "b" give "a&lt;tab&gt;b&lt;tab&gt;", and an empty list gives "".
    ''' </summary>
    Public Function unload_listbox(ByVal lb As ListBox) As String
        Dim i As Integer
        Dim s As String = ""
        i = 0
        For i = 0 To lb.Items.Count - 1
            s = s + lb.Items.Item(i) + ControlChars.Tab
        Next i
        Return s
    End Function
    ''' <summary>
    ''' Rebuilds a list box from a tab-separated string, replacing what it held before.
    ''' </summary>
    Public Sub load_listbox(ByVal s As String, ByRef lb As ListBox)
        Dim i As Integer = 0
        Dim sr As String = ""
        Dim t As String
        lb.Items.Clear()
        ' Reads the string one character at a time: each tab adds the text gathered so far as an
        ' item, so two tabs in a row add an empty item.
        For i = 1 To Len(s)
            t = Mid(s, i, 1)
            If t = vbTab Then
                lb.Items.Add(sr)
                sr = ""
            Else
                sr = sr & Mid(s, i, 1)
            End If
        Next
        ' Text left after the last tab is added only if it is not empty. So "a<tab>b<tab>" from
        ' unload_listbox gives a and b, and "a<tab>b" gives the same.
        If sr > "" Then
            lb.Items.Add(sr)
        End If

    End Sub
End Class
