' Holds the form's shared state: output file names, mode flags, and arrays of file names paired
' with last-used counters that the form's other methods fill and read. The constructor builds the
' controls, and Dispose frees the designer's component container before the base form cleans up.
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    Dim flac1_gen = " -6 "
    Public outerr = "shnflac.txt"
    Public outerr_no_quotes = "shnflac.txt"
    Public outbat = "shnflac.bat"
    Public md5_only_mode As Integer = 0
    Public md5_only_mode_file As String = ""
    Public max_fld = 9
    ''' <summary>
    ''' An upper bound of 9 gives ten slots, indices 0 through 9.
    ''' </summary>
    Public fld(max_fld) As String
    Public last_fld = 0
    Dim last_fils As Integer = 0
    Dim fils(max_fils) As String
    Dim err_list_test As String = ""
    ''' <summary>
    ''' Holds the double-quote character from ControlChars.
    ''' </summary>
    Dim qt As String = Quote
    Dim last_test_dgv_drop_table As Integer = 0
    ''' <summary>
    ''' Upper bound 0, so this starts with a single element.
    ''' </summary>
    Dim test_dgv_drop_table(0)
    Dim last_gen_dgv_drop_table As Integer = 0
    Dim gen_dgv_drop_table(0)
    Dim last_wav_dgv_drop_table As Integer = 0
    Dim wav_dgv_drop_table(0)
    Dim last_gen_fils As Integer = 0
    Dim gen_fils(max_gen_fils) As String
    Dim err_list_gen As String = ""
    Dim last_wav_fils As Integer = 0
    Dim wav_fils(max_wav_fils) As String
    Dim err_list_wav As String = ""
    Dim first_time_resize As Long = -1
    Public work_folder As String = ""
    Dim in_debug_mode = 0
    Public ignore_position_mode As Long = 0
    Dim lb_mode As Integer = 0
    Public curr_tabpage As TabPage = wav_tab
    Public curr_grid As DataGridView = test_DataGridView
    Dim wav_dgf_cnt_from As Integer = 0
    Dim wav_dgf_cnt_to As Integer = 0
    Dim wav_dgv_sort_just_folder_name = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
