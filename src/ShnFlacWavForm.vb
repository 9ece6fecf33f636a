' Declares, as one part of a partial Windows Forms class, the controls placed by the designer, the
' names and argument fragments for the command-line tools flac, shorten, shntool, md5sum, metaflac
' and md5deep, and the counters and saved sizes held on the form instance. No method is declared
' here. The fields are shared state for every part of the same partial class, so any part can read
' or change a counter or control declared here. The argument constants are built to be joined by
' plain string concatenation after an executable name, which is why each one begins with a space.
Option Explicit On

Imports System.Threading
Imports System.ComponentModel
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ShnFlacWavForm

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Friend WithEvents lets any method in the class with a Handles clause on one of these
    ''' controls receive its events, and assigning a new control to such a field moves those
    ''' handlers to the new control; Friend also makes the controls reachable from the rest of the
    ''' assembly.
    ''' </summary>
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox5 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox6 As System.Windows.Forms.ListBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox7 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox8 As System.Windows.Forms.ListBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    ''' <summary>
    ''' From here on the types are written without their namespace, which resolves through the
    ''' Imports of System.Windows.Forms.
    ''' </summary>
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents setup_tab As TabPage
    Friend WithEvents defaults_tab As TabPage
    Friend WithEvents setup_wav_set_thru_errors As CheckBox
    Friend WithEvents setup_wav_set_spec As CheckBox
    Friend WithEvents setup_wav_set_dgf As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents setup_test_set_mycs_md5 As CheckBox
    Friend WithEvents setup_test_set_mycs_ffp As CheckBox
    Friend WithEvents setup_test_set_st5 As CheckBox
    Friend WithEvents setup_test_set_ffp As CheckBox
    Friend WithEvents setup_test_set_md5 As CheckBox
    Friend WithEvents setup_test_set_shn As CheckBox
    Friend WithEvents setup_test_set_flac As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Help_File As Button
    ''' <summary>
    ''' These grid columns mix check box columns with text columns; the order of these declarations
    ''' has no effect on the column order in the grid.
    ''' </summary>
    Friend WithEvents wav_dgv_sel As DataGridViewCheckBoxColumn
    Friend WithEvents wav_dgv_from As DataGridViewTextBoxColumn
    Friend WithEvents wav_dgv_spec As DataGridViewCheckBoxColumn
    Friend WithEvents wav_dgv_dgf As DataGridViewCheckBoxColumn
    Friend WithEvents wav_dgv_wav_cnt As DataGridViewTextBoxColumn
    Friend WithEvents wav_dgv_spec_cnt As DataGridViewTextBoxColumn
    Friend WithEvents wav_dgv_msg As DataGridViewTextBoxColumn
    Friend WithEvents wav_dgv_just_folder_name As DataGridViewTextBoxColumn
    Friend WithEvents SortGridByJustFolderNameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SortGridByFullFolderNameToolStripMenuItem As ToolStripMenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public and Const, so other classes can read it as ShnFlacWavForm.file_root without an
    ''' instance of the form.
    ''' </summary>
    Public Const file_root As String = "ShnFlacWav"
    ''' <summary>
    ''' This is a file name suffix, so joining it to a base name gives, for example, "disc1" &amp;
    ''' mc_suffix = "disc1_mychecksums.txt".
    ''' </summary>
    Public Const mc_suffix As String = "_mychecksums.txt"

    ''' <summary>
    ''' Long is 64-bit in VB.NET, and as a Public field this value can be written from outside the
    ''' form.
    ''' </summary>
    Public shellnumber As Long

    ''' <summary>
    ''' In these flac fragments, -d decodes, -t tests and -o names one output file. The
    ''' --output-prefix= option is left open so a prefix can be appended with no space, e.g.
    ''' flac_exe &amp; flac1 &amp; "out\" gives "flac.exe -d --output-prefix=out\". These constants
    ''' have no As clause, so each takes its type from its String literal.
    ''' </summary>
    Private Const flac1 = " -d --output-prefix="
    ''' <summary>
    ''' This fragment differs from flac1 only by -F, which makes flac keep decoding past errors
    ''' instead of stopping.
    ''' </summary>
    Private Const flac1_thru_err = " -d -F --output-prefix="   'this option allows decoding of flacs with errors
    Private Const flac1_t = " -t --output-prefix="
    ''' <summary>
    ''' flac2_t and flac2_gen end with a space so a file name can be joined straight on.
    ''' </summary>
    Private Const flac2_t = " -t "
    Private Const flac2_gen = " -o "
    ''' <summary>
    ''' flac3 and flac3_thru_err end in "-o " so the output file name comes right after them. As
    ''' with the prefix pair above, the _thru_err variant adds only -F.
    ''' </summary>
    Private Const flac3 = " -d -o "
    Private Const flac3_thru_err = " -d -F -o "

    ''' <summary>
    ''' shorten -x extracts, that is decodes, a .shn file.
    ''' </summary>
    Private Const shn1 = " -x "

    ''' <summary>
    ''' md5sum -c reads a checksum list and checks each file named in it.
    ''' </summary>
    Private Const md5sum1 = " -c "

    ''' <summary>
    ''' These are bare file names with no folder part.
    ''' </summary>
    Private Const shntool_exe As String = "shntool.exe"
    Private Const shorten_exe As String = "shorten.exe"
    Private Const flac_exe As String = "flac.exe"
    Private Const md5sum_exe As String = "md5sum.exe"
    Private Const metaflac_exe As String = "metaflac.exe"
    Private Const md5deep_exe As String = "md5deep.exe"

    ''' <summary>
    ''' max_fils, max_gen_fils and max_wav_fils are three separate constants, each set to 1000, so
    ''' any one of them can change without touching the others.
    ''' </summary>
    Private Const max_fils As Integer = 1000

    ''' <summary>
    ''' Counters like these are Integer fields, so they start at 0 when the form is created and keep
    ''' their value between calls. They go back to zero only when assigned.
    ''' </summary>
    Private test_flac_cnt As Integer
    Private test_shn_cnt As Integer
    Private test_md5_cnt As Integer
    Private test_ffp_cnt As Integer
    Private test_st5_cnt As Integer
    Private test_thumbs_db_cnt As Integer
    Private test_cnt As Integer

    Private test_md5_mycs_only As Integer
    Private test_ffp_mycs_only As Integer
    Private test_mycs_cnt As Integer

    Private test_all As Integer

    Private test_tot_err_cnt As Integer
    Private test_row_err_cnt As Integer
    Private test_row_fs_err_cnt As Integer

    Private test_row_md5_fs_err_cnt As Integer
    Private test_row_md5_txt_err_cnt As Integer
    Private test_row_md5_oth_err_cnt As Integer
    Private test_row_md5_wav_err_cnt As Integer

    Private test_row_ffp_fs_err_cnt As Integer

    Private test_flac_flac_cnt As Integer
    Private test_shn_shn_cnt As Integer
    Private test_fs_err_cnt As Integer

    Private test_md5_fs_cnt As Integer
    Private test_md5_fs_err_cnt As Integer
    Private test_md5_txt_cnt As Integer
    Private test_md5_txt_err_cnt As Integer
    Private test_md5_oth_cnt As Integer
    Private test_md5_oth_err_cnt As Integer
    Private test_md5_wav_cnt As Integer
    Private test_md5_wav_err_cnt As Integer

    Private test_ffp_fs_cnt As Integer
    Private test_ffp_fs_err_cnt As Integer

    Private Const max_gen_fils As Integer = 1000

    Private gen_tot_err_cnt As Integer
    Private gen_row_err_cnt As Integer
    Private gen_cnt As Integer

    Private gen_flac_cnt As Integer
    Private gen_ffp_cnt As Integer
    Private gen_md5_cnt As Integer
    Private gen_flac_err_cnt As Integer
    Private gen_ffp_err_cnt As Integer
    Private gen_md5_err_cnt As Integer
    Private gen_st5_cnt As Integer
    Private gen_st5_shn_wav_cnt As Integer
    Private gen_st5_err_cnt As Integer
    Private gen_spec_cnt As Integer
    Private gen_spec_err_cnt As Integer
    ''' <summary>
    ''' These String fields start as Nothing, not as empty strings, until they are assigned.
    ''' </summary>
    Private spec_md5 As String
    Private spec_ffp As String
    Private spec_st5 As String
    Private spec_len As String

    Private Const max_wav_fils As Integer = 1000
    Private wav_tot_err_cnt As Integer
    Private wav_row_err_cnt As Integer
    Private wav_cnt As Integer
    Private wav_wav_cnt As Integer
    Private wav_wav_err_cnt As Integer
    Private wav_spec_cnt As Integer
    Private wav_spec_err_cnt As Integer

    ''' <summary>
    ''' These saved sizes are Long, while Form and control Width and Height are Integer. Assigning
    ''' them back therefore needs a narrowing conversion, which is implicit only when Option Strict
    ''' is off.
    ''' </summary>
    Private form_width As Long
    Private form_height As Long
    Private test_grid_width As Long
    Private test_grid_height As Long
    Private gen_grid_width As Long
    Private gen_grid_height As Long
    Private wav_grid_width As Long
    Private wav_grid_height As Long

End Class
