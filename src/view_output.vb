''' <summary>
''' Shows save_grid_msg one line per grid row and colours each row by its text: "===" header lines
''' are green when they contain mc_suffix and blue otherwise, and longer result lines stay
''' uncoloured only when they end in "ok" or "skipped", otherwise PeachPuff. Callers fill the public
''' save_* fields before the form loads. The form size comes from saved settings or its designer
''' size through the first SizeChanged event. The position is restored from settings unless
''' ignore_position_mode is set.
''' </summary>
Public Class view_output

    Private form_width As Long
    Private form_height As Long
    Private rtf_width As Long
    Private rtf_height As Long
    ''' <summary>
    ''' State flag: -1 means the size has not been captured yet, -2 means it has, and 0 (set in
    ''' Load) stops SizeChanged from changing the stored size.
    ''' </summary>
    Private first_time_resize As Long = -1

    Public save_row As Long
    Public save_grid_foldername As String
    Public save_grid_foldername_full As String
    Public save_grid_msg As String

    Private Sub view_output_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Long = 0

        Dim ws As String = ""
        Dim iws As Long = -1

        Dim cnt_wav As Long
        Dim cnt_az As Long


        Dim first As Integer
        Dim cnt2_wav As Long
        Dim cnt2_az As Long

        Dim s1 As String
        Dim s3 As String

        If Me.Visible = False Then Exit Sub

        ' Applies the size that view_output_SizeChanged captured on its first run.
        Me.Width = form_width
        Me.Height = form_height

        ' Zero makes the check in SizeChanged false, so later resizes no longer overwrite
        ' form_width and form_height.
        first_time_resize = 0

        Me.Text = Me.Text & " for: " & save_grid_foldername

        cnt_wav = 0
        cnt_az = 0

        cnt2_az = 0
        cnt2_wav = 0
        Dim c As Integer

        first = 1
        s1 = save_grid_msg
        If s1 > "" Then
            ' Nothing for an Integer is 0, so the loop relies on get_line advancing first and
            ' setting it to 0 after the last line.
            While first <> Nothing

                s3 = My.Forms.ShnFlacWavForm.get_line(s1, first)  ' s3 contains one line from s1

                If first > 0 Then

                    test_output_DataGridView.Rows.Add(s3)

                    ' Lines of three characters or fewer, and non-header lines of up to seven, are
                    ' added without colour.
                    If Len(s3) > 3 Then

                        If Mid(s3, 1, 3) = "===" Then

                            c = InStr(1, s3, ShnFlacWavForm.mc_suffix)
                            If c > 0 Then
                                test_output_DataGridView.Rows(test_output_DataGridView.Rows.Count - 1).Cells(0).Style.BackColor = Color.LightGreen
                            Else
                                test_output_DataGridView.Rows(test_output_DataGridView.Rows.Count - 1).Cells(0).Style.BackColor = Color.LightBlue
                            End If

                        Else

                            If Len(s3) > 7 Then

                                ' E.g. "track01.wav ok" stays uncoloured, while "track02.wav bad
                                ' crc" is marked PeachPuff.
                                If My.Forms.ShnFlacWavForm.right_old(s3, 2) = "ok" Or My.Forms.ShnFlacWavForm.right_old(s3, 7) = "skipped" Then
                                    test_output_DataGridView.Rows(test_output_DataGridView.Rows.Count - 1).Cells(0).Style.BackColor = Nothing
                                Else
                                    test_output_DataGridView.Rows(test_output_DataGridView.Rows.Count - 1).Cells(0).Style.BackColor = Color.PeachPuff
                                End If

                            End If

                        End If

                    End If
                End If
            End While
        End If

        If My.Forms.ShnFlacWavForm.ignore_position_mode = 0 Then
            ' A saved height above 0 marks that window settings exist; otherwise the default
            ' position is kept.
            If My.Settings.vo_height > 0 Then
                Me.Location = New Size(My.Settings.vo_left, My.Settings.vo_top)
            End If
        End If


    End Sub

    Private Sub view_output_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Any nonzero value passes, so only the -1 case captures a size and then moves to -2.
        If first_time_resize Then
            If first_time_resize = -1 Then
                first_time_resize = -2

                ' Prefers the saved size; without one, the current designer size is kept.
                If My.Settings.vo_height > 0 Then
                    form_height = My.Settings.vo_height
                    form_width = My.Settings.vo_width
                Else
                    form_width = Me.Width
                    form_height = Me.Height
                End If
            End If


        End If

    End Sub

End Class
