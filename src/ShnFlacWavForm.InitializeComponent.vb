Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.AccessControl
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShnFlacWavForm))
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.ListBox8 = New System.Windows.Forms.ListBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.setup_tab = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Help_File = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.setup_test_set_mycs_md5 = New System.Windows.Forms.CheckBox()
        Me.setup_test_set_mycs_ffp = New System.Windows.Forms.CheckBox()
        Me.setup_test_set_st5 = New System.Windows.Forms.CheckBox()
        Me.setup_test_set_ffp = New System.Windows.Forms.CheckBox()
        Me.setup_test_set_md5 = New System.Windows.Forms.CheckBox()
        Me.setup_test_set_shn = New System.Windows.Forms.CheckBox()
        Me.setup_test_set_flac = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.setup_wav_set_thru_errors = New System.Windows.Forms.CheckBox()
        Me.setup_wav_set_spec = New System.Windows.Forms.CheckBox()
        Me.setup_wav_set_dgf = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dgf_max = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.set_dgf_text = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.autodigiflawfinder = New System.Windows.Forms.TextBox()
        Me.autodocument = New System.Windows.Forms.TextBox()
        Me.set_dgf = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.setup_gen_set_st5 = New System.Windows.Forms.CheckBox()
        Me.setup_gen_set_spec = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.gen_flac_level = New System.Windows.Forms.TextBox()
        Me.setup_gen_set_md5 = New System.Windows.Forms.CheckBox()
        Me.setup_gen_set_ffp = New System.Windows.Forms.CheckBox()
        Me.setup_gen_set_flac = New System.Windows.Forms.CheckBox()
        Me.save_pos_siz = New System.Windows.Forms.CheckBox()
        Me.reloadfromfile = New System.Windows.Forms.Button()
        Me.savetofile = New System.Windows.Forms.Button()
        Me.cancelsettings = New System.Windows.Forms.Button()
        Me.savesettings = New System.Windows.Forms.Button()
        Me.defaults_tab = New System.Windows.Forms.TabPage()
        Me.Radio_gen_to = New System.Windows.Forms.RadioButton()
        Me.setup_listbox_gen_to = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.setip_sort = New System.Windows.Forms.Button()
        Me.setup_move_down = New System.Windows.Forms.Button()
        Me.setup_move_up = New System.Windows.Forms.Button()
        Me.Radio_to = New System.Windows.Forms.RadioButton()
        Me.Radio_from = New System.Windows.Forms.RadioButton()
        Me.setup_listbox3 = New System.Windows.Forms.ListBox()
        Me.setup_ListBox1 = New System.Windows.Forms.ListBox()
        Me.setup_get_folder = New System.Windows.Forms.Button()
        Me.setup_clr_sel = New System.Windows.Forms.Button()
        Me.setup_clr = New System.Windows.Forms.Button()
        Me.generate_tab = New System.Windows.Forms.TabPage()
        Me.gen_DataGridView = New System.Windows.Forms.DataGridView()
        Me.gen_dgv_sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.gen_dgv_from = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gen_dgv_flac_cnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gen_dgv_ffp_cnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gen_dgv_st5_cnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gen_dgv_md5_cnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gen_dgv_spec_cnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gen_dgv_msg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip_gen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gen_SetAllSelColumnSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gen_SetAllSelColumnUnSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gen_GenCurrentRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gen_ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.gen_curr_file = New System.Windows.Forms.Label()
        Me.gen_curr_folder = New System.Windows.Forms.Label()
        Me.gen_cancel = New System.Windows.Forms.Button()
        Me.gen_GroupBox = New System.Windows.Forms.GroupBox()
        Me.gen_set_st5 = New System.Windows.Forms.CheckBox()
        Me.gen_set_spec = New System.Windows.Forms.CheckBox()
        Me.gen_output_folder = New System.Windows.Forms.ComboBox()
        Me.gen_get_output_folder = New System.Windows.Forms.Button()
        Me.gen_show_get_folders_tab = New System.Windows.Forms.Button()
        Me.gen_execute_sel = New System.Windows.Forms.Button()
        Me.gen_set_ffp = New System.Windows.Forms.CheckBox()
        Me.gen_set_md5 = New System.Windows.Forms.CheckBox()
        Me.gen_clear_after = New System.Windows.Forms.CheckBox()
        Me.gen_execute = New System.Windows.Forms.Button()
        Me.gen_set_flac = New System.Windows.Forms.CheckBox()
        Me.gen_get_folder = New System.Windows.Forms.Button()
        Me.gen_get_subfolders = New System.Windows.Forms.Button()
        Me.gen_clear_sel = New System.Windows.Forms.Button()
        Me.gen_clear_all = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_test = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetAllSelColumnSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetAllSelColumnUnSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestCurrentRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopySelectedTestGridRowsToWavGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopySelectedTestGridRowsToGenGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.test_tab = New System.Windows.Forms.TabPage()
        Me.test_DataGridView = New System.Windows.Forms.DataGridView()
        Me.test_dgv_sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.test_dgv_folder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.test_dgv_fs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.test_dgv_ffp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.test_dgv_md5_fs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.test_dgv_md5_txt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.test_dgv_md5_wav = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.test_dgv_md5_oth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.test_dgv_msg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.test_ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.test_curr_file = New System.Windows.Forms.Label()
        Me.test_curr_folder = New System.Windows.Forms.Label()
        Me.test_cancel = New System.Windows.Forms.Button()
        Me.test_GroupBox = New System.Windows.Forms.GroupBox()
        Me.test_show_get_folders_tab = New System.Windows.Forms.Button()
        Me.test_mycs_md5 = New System.Windows.Forms.CheckBox()
        Me.test_execute_sel = New System.Windows.Forms.Button()
        Me.test_mycs_ffp = New System.Windows.Forms.CheckBox()
        Me.test_st5 = New System.Windows.Forms.CheckBox()
        Me.test_ffp = New System.Windows.Forms.CheckBox()
        Me.test_md5 = New System.Windows.Forms.CheckBox()
        Me.test_shn = New System.Windows.Forms.CheckBox()
        Me.test_clear_after = New System.Windows.Forms.CheckBox()
        Me.test_execute = New System.Windows.Forms.Button()
        Me.test_flac = New System.Windows.Forms.CheckBox()
        Me.test_get_folder = New System.Windows.Forms.Button()
        Me.test_get_subfolders = New System.Windows.Forms.Button()
        Me.test_clear_sel = New System.Windows.Forms.Button()
        Me.test_clear_all = New System.Windows.Forms.Button()
        Me.wav_tab = New System.Windows.Forms.TabPage()
        Me.wav_DataGridView = New System.Windows.Forms.DataGridView()
        Me.wav_dgv_sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.wav_dgv_from = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wav_dgv_spec = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.wav_dgv_dgf = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.wav_dgv_wav_cnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wav_dgv_spec_cnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wav_dgv_msg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wav_dgv_just_folder_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip_wav = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wav_SetAllSelColumnSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wav_SetAllSelColumnUnSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wav_wavCurrentRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortGridByFullFolderNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortGridByJustFolderNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wav_ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.wav_curr_file = New System.Windows.Forms.Label()
        Me.wav_curr_folder = New System.Windows.Forms.Label()
        Me.wav_cancel = New System.Windows.Forms.Button()
        Me.wav_GroupBox = New System.Windows.Forms.GroupBox()
        Me.wav_set_thru_errors = New System.Windows.Forms.CheckBox()
        Me.wav_auto_off = New System.Windows.Forms.CheckBox()
        Me.wav_output_folder = New System.Windows.Forms.ComboBox()
        Me.wav_get_output_folder = New System.Windows.Forms.Button()
        Me.wav_set_spec = New System.Windows.Forms.CheckBox()
        Me.wav_show_get_folders_tab = New System.Windows.Forms.Button()
        Me.wav_execute_sel = New System.Windows.Forms.Button()
        Me.wav_set_dgf = New System.Windows.Forms.CheckBox()
        Me.wav_clear_after = New System.Windows.Forms.CheckBox()
        Me.wav_execute = New System.Windows.Forms.Button()
        Me.wav_get_folder = New System.Windows.Forms.Button()
        Me.wav_get_subfolders = New System.Windows.Forms.Button()
        Me.wav_clear_sel = New System.Windows.Forms.Button()
        Me.wav_clear_all = New System.Windows.Forms.Button()
        Me.MainTab = New System.Windows.Forms.TabControl()
        Me.test_timer_dgv = New System.Windows.Forms.Timer(Me.components)
        Me.gen_timer_dgv = New System.Windows.Forms.Timer(Me.components)
        Me.wav_timer_dgv = New System.Windows.Forms.Timer(Me.components)
        Me.wav_dgf_timer = New System.Windows.Forms.Timer(Me.components)
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.setup_tab.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.defaults_tab.SuspendLayout()
        Me.generate_tab.SuspendLayout()
        CType(Me.gen_DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_gen.SuspendLayout()
        Me.gen_GroupBox.SuspendLayout()
        Me.ContextMenuStrip_test.SuspendLayout()
        Me.test_tab.SuspendLayout()
        CType(Me.test_DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.test_GroupBox.SuspendLayout()
        Me.wav_tab.SuspendLayout()
        CType(Me.wav_DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_wav.SuspendLayout()
        Me.wav_GroupBox.SuspendLayout()
        Me.MainTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ProgressBar2)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.ListBox4)
        Me.TabPage2.Controls.Add(Me.ListBox5)
        Me.TabPage2.Controls.Add(Me.ListBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1032, 316)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Main"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(8, 92)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(496, 24)
        Me.ProgressBar2.TabIndex = 35
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(900, 12)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 24)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(512, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 17)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "file"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.CheckBox6)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.CheckBox7)
        Me.GroupBox2.Controls.Add(Me.CheckBox8)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.CheckBox9)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.CheckBox10)
        Me.GroupBox2.Controls.Add(Me.Button8)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(886, 84)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(782, 12)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(94, 21)
        Me.CheckBox1.TabIndex = 31
        Me.CheckBox1.Text = "thru errors"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(494, 33)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(82, 21)
        Me.CheckBox2.TabIndex = 30
        Me.CheckBox2.Text = "flac Only"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(619, 54)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(114, 21)
        Me.CheckBox3.TabIndex = 29
        Me.CheckBox3.Text = "ffp(1 dir level)"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(394, 51)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(112, 21)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(264, 48)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(94, 21)
        Me.CheckBox4.TabIndex = 26
        Me.CheckBox4.Text = "Clear After"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(494, 52)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(49, 21)
        Me.CheckBox5.TabIndex = 28
        Me.CheckBox5.Text = "flac"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(264, 12)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 28)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Execute"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(783, 54)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(84, 24)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "Scan Log"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(619, 34)
        Me.CheckBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(87, 21)
        Me.CheckBox6.TabIndex = 25
        Me.CheckBox6.Text = "md5 Only"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(783, 30)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(84, 24)
        Me.Button4.TabIndex = 18
        Me.Button4.Text = "View Log"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(394, 32)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(78, 21)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "test files"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(703, 12)
        Me.CheckBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(97, 21)
        Me.CheckBox7.TabIndex = 24
        Me.CheckBox7.Text = "CheckBox7"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(547, 54)
        Me.CheckBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(72, 21)
        Me.CheckBox8.TabIndex = 27
        Me.CheckBox8.Text = "md5 all"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(394, 11)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(95, 21)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "make wavs"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(136, 12)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 28)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "Get Folder"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(136, 48)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 28)
        Me.Button6.TabIndex = 9
        Me.Button6.Text = "Get SubFolders"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(494, 12)
        Me.CheckBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(91, 21)
        Me.CheckBox9.TabIndex = 21
        Me.CheckBox9.Text = "Document"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(8, 48)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 28)
        Me.Button7.TabIndex = 8
        Me.Button7.Text = "Clear Selected"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(584, 12)
        Me.CheckBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(105, 21)
        Me.CheckBox10.TabIndex = 22
        Me.CheckBox10.Text = "CheckBox10"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(8, 12)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(120, 28)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Clear All"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(512, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 17)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "folder"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(786, 116)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 17)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Destination"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(244, 116)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 17)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Process"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 116)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 17)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Get From"
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 16
        Me.ListBox4.Location = New System.Drawing.Point(790, 132)
        Me.ListBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(228, 180)
        Me.ListBox4.TabIndex = 13
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 16
        Me.ListBox5.Location = New System.Drawing.Point(5, 132)
        Me.ListBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(229, 180)
        Me.ListBox5.TabIndex = 12
        '
        'ListBox6
        '
        Me.ListBox6.AllowDrop = True
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 16
        Me.ListBox6.Location = New System.Drawing.Point(248, 132)
        Me.ListBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox6.Size = New System.Drawing.Size(533, 180)
        Me.ListBox6.TabIndex = 11
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.CheckBox11)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Button9)
        Me.TabPage3.Controls.Add(Me.Button10)
        Me.TabPage3.Controls.Add(Me.Button11)
        Me.TabPage3.Controls.Add(Me.RadioButton4)
        Me.TabPage3.Controls.Add(Me.RadioButton5)
        Me.TabPage3.Controls.Add(Me.CheckBox12)
        Me.TabPage3.Controls.Add(Me.CheckBox13)
        Me.TabPage3.Controls.Add(Me.CheckBox14)
        Me.TabPage3.Controls.Add(Me.CheckBox15)
        Me.TabPage3.Controls.Add(Me.ListBox7)
        Me.TabPage3.Controls.Add(Me.ListBox8)
        Me.TabPage3.Controls.Add(Me.Button12)
        Me.TabPage3.Controls.Add(Me.Button13)
        Me.TabPage3.Controls.Add(Me.Button14)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(1032, 316)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Defaults"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(532, 129)
        Me.CheckBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(87, 21)
        Me.CheckBox11.TabIndex = 48
        Me.CheckBox11.Text = "Md5 Only"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(525, 239)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(377, 31)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Save Settings on Setup Tab"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(136, 43)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(120, 28)
        Me.Button9.TabIndex = 46
        Me.Button9.Text = "Sort"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(264, 43)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(120, 28)
        Me.Button10.TabIndex = 45
        Me.Button10.Text = "Move Down"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(264, 7)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(120, 28)
        Me.Button11.TabIndex = 44
        Me.Button11.Text = "Move Up"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(264, 79)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(97, 21)
        Me.RadioButton4.TabIndex = 43
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Destination"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(8, 79)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(85, 21)
        Me.RadioButton5.TabIndex = 42
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Get From"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(532, 214)
        Me.CheckBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(73, 21)
        Me.CheckBox12.TabIndex = 41
        Me.CheckBox12.Text = "Neither"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(532, 101)
        Me.CheckBox13.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(88, 21)
        Me.CheckBox13.TabIndex = 40
        Me.CheckBox13.Text = "Test Only"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(532, 186)
        Me.CheckBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(119, 21)
        Me.CheckBox14.TabIndex = 39
        Me.CheckBox14.Text = "DigiFlawFinder"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(532, 158)
        Me.CheckBox15.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(91, 21)
        Me.CheckBox15.TabIndex = 38
        Me.CheckBox15.Text = "Document"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'ListBox7
        '
        Me.ListBox7.AllowDrop = True
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.ItemHeight = 16
        Me.ListBox7.Location = New System.Drawing.Point(264, 101)
        Me.ListBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox7.Size = New System.Drawing.Size(228, 180)
        Me.ListBox7.TabIndex = 31
        '
        'ListBox8
        '
        Me.ListBox8.AllowDrop = True
        Me.ListBox8.FormattingEnabled = True
        Me.ListBox8.ItemHeight = 16
        Me.ListBox8.Location = New System.Drawing.Point(8, 101)
        Me.ListBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox8.Size = New System.Drawing.Size(229, 180)
        Me.ListBox8.TabIndex = 30
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(136, 7)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(120, 28)
        Me.Button12.TabIndex = 28
        Me.Button12.Text = "Get Folder"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(8, 43)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(120, 28)
        Me.Button13.TabIndex = 26
        Me.Button13.Text = "Clear Selected"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(8, 7)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(120, 28)
        Me.Button14.TabIndex = 25
        Me.Button14.Text = "Clear All"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextBox1)
        Me.TabPage4.Controls.Add(Me.TextBox2)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.Button15)
        Me.TabPage4.Controls.Add(Me.Button16)
        Me.TabPage4.Controls.Add(Me.Button17)
        Me.TabPage4.Controls.Add(Me.Button18)
        Me.TabPage4.Controls.Add(Me.TextBox3)
        Me.TabPage4.Controls.Add(Me.Button19)
        Me.TabPage4.Controls.Add(Me.TextBox4)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.TextBox5)
        Me.TabPage4.Controls.Add(Me.TextBox6)
        Me.TabPage4.Controls.Add(Me.Button20)
        Me.TabPage4.Controls.Add(Me.TextBox7)
        Me.TabPage4.Controls.Add(Me.Button21)
        Me.TabPage4.Controls.Add(Me.TextBox8)
        Me.TabPage4.Controls.Add(Me.Button22)
        Me.TabPage4.Controls.Add(Me.TextBox9)
        Me.TabPage4.Controls.Add(Me.Button23)
        Me.TabPage4.Controls.Add(Me.TextBox10)
        Me.TabPage4.Controls.Add(Me.Button24)
        Me.TabPage4.Controls.Add(Me.TextBox11)
        Me.TabPage4.Controls.Add(Me.Button25)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1032, 316)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Setup"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(765, 53)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(180, 22)
        Me.TextBox1.TabIndex = 31
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(468, 167)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(288, 22)
        Me.TextBox2.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(464, 144)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(546, 17)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Prefix of document files (txt/md5) which are wildcard deleted (also discluded fro" & _
            "m test)"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(831, 199)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(104, 39)
        Me.Button15.TabIndex = 28
        Me.Button15.Text = "Reload File"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(724, 199)
        Me.Button16.Margin = New System.Windows.Forms.Padding(4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(99, 39)
        Me.Button16.TabIndex = 27
        Me.Button16.Text = "Save to File"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(596, 199)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(120, 39)
        Me.Button17.TabIndex = 26
        Me.Button17.Text = "Cancel Settings"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(468, 201)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(120, 39)
        Me.Button18.TabIndex = 25
        Me.Button18.Text = "Save Settings"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(155, 214)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(288, 22)
        Me.TextBox3.TabIndex = 19
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(17, 212)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(129, 28)
        Me.Button19.TabIndex = 18
        Me.Button19.Text = "DigiFlawFinder"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(468, 112)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(288, 22)
        Me.TextBox4.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(464, 89)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(404, 17)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Prefixes of Folders to auto DigiFlawFinder delimited by commas"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(464, 25)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(526, 17)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Prefixes of Folders to auto Document delimited by commas except on drives (v:, x:" & _
            ")"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(468, 53)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(288, 22)
        Me.TextBox5.TabIndex = 14
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(155, 57)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(288, 22)
        Me.TextBox6.TabIndex = 13
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(17, 54)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(129, 28)
        Me.Button20.TabIndex = 12
        Me.Button20.Text = "metaflac"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(155, 89)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(288, 22)
        Me.TextBox7.TabIndex = 11
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(17, 86)
        Me.Button21.Margin = New System.Windows.Forms.Padding(4)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(129, 28)
        Me.Button21.TabIndex = 10
        Me.Button21.Text = "shorten"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(155, 116)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(288, 22)
        Me.TextBox8.TabIndex = 9
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(17, 113)
        Me.Button22.Margin = New System.Windows.Forms.Padding(4)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(129, 28)
        Me.Button22.TabIndex = 8
        Me.Button22.Text = "shntool"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(155, 146)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(288, 22)
        Me.TextBox9.TabIndex = 7
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(17, 144)
        Me.Button23.Margin = New System.Windows.Forms.Padding(4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(129, 28)
        Me.Button23.TabIndex = 6
        Me.Button23.Text = "md5deep"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(155, 178)
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(288, 22)
        Me.TextBox10.TabIndex = 5
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(17, 176)
        Me.Button24.Margin = New System.Windows.Forms.Padding(4)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(129, 28)
        Me.Button24.TabIndex = 4
        Me.Button24.Text = "md5sum"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(155, 25)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(288, 22)
        Me.TextBox11.TabIndex = 1
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(17, 22)
        Me.Button25.Margin = New System.Windows.Forms.Padding(4)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(129, 28)
        Me.Button25.TabIndex = 0
        Me.Button25.Text = "flac"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1032, 316)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "Help"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1032, 316)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "TabPage1"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'setup_tab
        '
        Me.setup_tab.Controls.Add(Me.Label1)
        Me.setup_tab.Controls.Add(Me.Help_File)
        Me.setup_tab.Controls.Add(Me.GroupBox4)
        Me.setup_tab.Controls.Add(Me.GroupBox1)
        Me.setup_tab.Controls.Add(Me.GroupBox3)
        Me.setup_tab.Controls.Add(Me.save_pos_siz)
        Me.setup_tab.Controls.Add(Me.reloadfromfile)
        Me.setup_tab.Controls.Add(Me.savetofile)
        Me.setup_tab.Controls.Add(Me.cancelsettings)
        Me.setup_tab.Controls.Add(Me.savesettings)
        Me.setup_tab.Location = New System.Drawing.Point(4, 25)
        Me.setup_tab.Name = "setup_tab"
        Me.setup_tab.Padding = New System.Windows.Forms.Padding(3)
        Me.setup_tab.Size = New System.Drawing.Size(994, 322)
        Me.setup_tab.TabIndex = 4
        Me.setup_tab.Text = "Setup"
        Me.setup_tab.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(528, 200)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "Version 1.01"
        '
        'Help_File
        '
        Me.Help_File.Location = New System.Drawing.Point(516, 224)
        Me.Help_File.Margin = New System.Windows.Forms.Padding(4)
        Me.Help_File.Name = "Help_File"
        Me.Help_File.Size = New System.Drawing.Size(120, 39)
        Me.Help_File.TabIndex = 88
        Me.Help_File.Text = "&Help File"
        Me.Help_File.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.setup_test_set_mycs_md5)
        Me.GroupBox4.Controls.Add(Me.setup_test_set_mycs_ffp)
        Me.GroupBox4.Controls.Add(Me.setup_test_set_st5)
        Me.GroupBox4.Controls.Add(Me.setup_test_set_ffp)
        Me.GroupBox4.Controls.Add(Me.setup_test_set_md5)
        Me.GroupBox4.Controls.Add(Me.setup_test_set_shn)
        Me.GroupBox4.Controls.Add(Me.setup_test_set_flac)
        Me.GroupBox4.Location = New System.Drawing.Point(448, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(412, 40)
        Me.GroupBox4.TabIndex = 77
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Test"
        '
        'setup_test_set_mycs_md5
        '
        Me.setup_test_set_mycs_md5.AutoSize = True
        Me.setup_test_set_mycs_md5.Location = New System.Drawing.Point(320, 16)
        Me.setup_test_set_mycs_md5.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_test_set_mycs_md5.Name = "setup_test_set_mycs_md5"
        Me.setup_test_set_mycs_md5.Size = New System.Drawing.Size(90, 21)
        Me.setup_test_set_mycs_md5.TabIndex = 76
        Me.setup_test_set_mycs_md5.Text = "mycs md5"
        Me.setup_test_set_mycs_md5.UseVisualStyleBackColor = True
        '
        'setup_test_set_mycs_ffp
        '
        Me.setup_test_set_mycs_ffp.AutoSize = True
        Me.setup_test_set_mycs_ffp.Location = New System.Drawing.Point(244, 16)
        Me.setup_test_set_mycs_ffp.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_test_set_mycs_ffp.Name = "setup_test_set_mycs_ffp"
        Me.setup_test_set_mycs_ffp.Size = New System.Drawing.Size(79, 21)
        Me.setup_test_set_mycs_ffp.TabIndex = 75
        Me.setup_test_set_mycs_ffp.Text = "mycs ffp"
        Me.setup_test_set_mycs_ffp.UseVisualStyleBackColor = True
        '
        'setup_test_set_st5
        '
        Me.setup_test_set_st5.AutoSize = True
        Me.setup_test_set_st5.Location = New System.Drawing.Point(148, 16)
        Me.setup_test_set_st5.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_test_set_st5.Name = "setup_test_set_st5"
        Me.setup_test_set_st5.Size = New System.Drawing.Size(46, 21)
        Me.setup_test_set_st5.TabIndex = 73
        Me.setup_test_set_st5.Text = "st5"
        Me.setup_test_set_st5.UseVisualStyleBackColor = True
        '
        'setup_test_set_ffp
        '
        Me.setup_test_set_ffp.AutoSize = True
        Me.setup_test_set_ffp.Location = New System.Drawing.Point(104, 16)
        Me.setup_test_set_ffp.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_test_set_ffp.Name = "setup_test_set_ffp"
        Me.setup_test_set_ffp.Size = New System.Drawing.Size(43, 21)
        Me.setup_test_set_ffp.TabIndex = 72
        Me.setup_test_set_ffp.Text = "ffp"
        Me.setup_test_set_ffp.UseVisualStyleBackColor = True
        '
        'setup_test_set_md5
        '
        Me.setup_test_set_md5.AutoSize = True
        Me.setup_test_set_md5.Location = New System.Drawing.Point(192, 16)
        Me.setup_test_set_md5.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_test_set_md5.Name = "setup_test_set_md5"
        Me.setup_test_set_md5.Size = New System.Drawing.Size(54, 21)
        Me.setup_test_set_md5.TabIndex = 74
        Me.setup_test_set_md5.Text = "md5"
        Me.setup_test_set_md5.UseVisualStyleBackColor = True
        '
        'setup_test_set_shn
        '
        Me.setup_test_set_shn.AutoSize = True
        Me.setup_test_set_shn.Location = New System.Drawing.Point(56, 16)
        Me.setup_test_set_shn.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_test_set_shn.Name = "setup_test_set_shn"
        Me.setup_test_set_shn.Size = New System.Drawing.Size(50, 21)
        Me.setup_test_set_shn.TabIndex = 71
        Me.setup_test_set_shn.Text = "shn"
        Me.setup_test_set_shn.UseVisualStyleBackColor = True
        '
        'setup_test_set_flac
        '
        Me.setup_test_set_flac.AutoSize = True
        Me.setup_test_set_flac.Location = New System.Drawing.Point(8, 16)
        Me.setup_test_set_flac.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_test_set_flac.Name = "setup_test_set_flac"
        Me.setup_test_set_flac.Size = New System.Drawing.Size(49, 21)
        Me.setup_test_set_flac.TabIndex = 70
        Me.setup_test_set_flac.Text = "flac"
        Me.setup_test_set_flac.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.setup_wav_set_thru_errors)
        Me.GroupBox1.Controls.Add(Me.setup_wav_set_spec)
        Me.GroupBox1.Controls.Add(Me.setup_wav_set_dgf)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.dgf_max)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.set_dgf_text)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.autodigiflawfinder)
        Me.GroupBox1.Controls.Add(Me.autodocument)
        Me.GroupBox1.Controls.Add(Me.set_dgf)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 180)
        Me.GroupBox1.TabIndex = 76
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Make Wavs"
        '
        'setup_wav_set_thru_errors
        '
        Me.setup_wav_set_thru_errors.AutoSize = True
        Me.setup_wav_set_thru_errors.Location = New System.Drawing.Point(120, 20)
        Me.setup_wav_set_thru_errors.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_wav_set_thru_errors.Name = "setup_wav_set_thru_errors"
        Me.setup_wav_set_thru_errors.Size = New System.Drawing.Size(94, 21)
        Me.setup_wav_set_thru_errors.TabIndex = 64
        Me.setup_wav_set_thru_errors.Text = "thru errors"
        Me.setup_wav_set_thru_errors.UseVisualStyleBackColor = True
        '
        'setup_wav_set_spec
        '
        Me.setup_wav_set_spec.AutoSize = True
        Me.setup_wav_set_spec.Location = New System.Drawing.Point(16, 20)
        Me.setup_wav_set_spec.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_wav_set_spec.Name = "setup_wav_set_spec"
        Me.setup_wav_set_spec.Size = New System.Drawing.Size(57, 21)
        Me.setup_wav_set_spec.TabIndex = 62
        Me.setup_wav_set_spec.Text = "spec"
        Me.setup_wav_set_spec.UseVisualStyleBackColor = True
        '
        'setup_wav_set_dgf
        '
        Me.setup_wav_set_dgf.AutoSize = True
        Me.setup_wav_set_dgf.Location = New System.Drawing.Point(72, 20)
        Me.setup_wav_set_dgf.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_wav_set_dgf.Name = "setup_wav_set_dgf"
        Me.setup_wav_set_dgf.Size = New System.Drawing.Size(47, 21)
        Me.setup_wav_set_dgf.TabIndex = 63
        Me.setup_wav_set_dgf.Text = "dgf"
        Me.setup_wav_set_dgf.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(256, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(129, 17)
        Me.Label18.TabIndex = 75
        Me.Label18.Text = "max concurrent dgf"
        '
        'dgf_max
        '
        Me.dgf_max.Location = New System.Drawing.Point(384, 16)
        Me.dgf_max.Name = "dgf_max"
        Me.dgf_max.Size = New System.Drawing.Size(36, 22)
        Me.dgf_max.TabIndex = 65
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 44)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(376, 17)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "Prefixes of Folders to auto Document delimited by commas"
        '
        'set_dgf_text
        '
        Me.set_dgf_text.AllowDrop = True
        Me.set_dgf_text.Location = New System.Drawing.Point(132, 148)
        Me.set_dgf_text.Margin = New System.Windows.Forms.Padding(4)
        Me.set_dgf_text.Name = "set_dgf_text"
        Me.set_dgf_text.Size = New System.Drawing.Size(292, 22)
        Me.set_dgf_text.TabIndex = 69
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 92)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(404, 17)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Prefixes of Folders to auto DigiFlawFinder delimited by commas"
        '
        'autodigiflawfinder
        '
        Me.autodigiflawfinder.Location = New System.Drawing.Point(12, 112)
        Me.autodigiflawfinder.Margin = New System.Windows.Forms.Padding(4)
        Me.autodigiflawfinder.Name = "autodigiflawfinder"
        Me.autodigiflawfinder.Size = New System.Drawing.Size(412, 22)
        Me.autodigiflawfinder.TabIndex = 67
        '
        'autodocument
        '
        Me.autodocument.Location = New System.Drawing.Point(12, 64)
        Me.autodocument.Margin = New System.Windows.Forms.Padding(4)
        Me.autodocument.Name = "autodocument"
        Me.autodocument.Size = New System.Drawing.Size(412, 22)
        Me.autodocument.TabIndex = 66
        '
        'set_dgf
        '
        Me.set_dgf.Location = New System.Drawing.Point(12, 144)
        Me.set_dgf.Margin = New System.Windows.Forms.Padding(4)
        Me.set_dgf.Name = "set_dgf"
        Me.set_dgf.Size = New System.Drawing.Size(112, 28)
        Me.set_dgf.TabIndex = 68
        Me.set_dgf.Text = "DigiFlawFinder"
        Me.set_dgf.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.setup_gen_set_st5)
        Me.GroupBox3.Controls.Add(Me.setup_gen_set_spec)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.gen_flac_level)
        Me.GroupBox3.Controls.Add(Me.setup_gen_set_md5)
        Me.GroupBox3.Controls.Add(Me.setup_gen_set_ffp)
        Me.GroupBox3.Controls.Add(Me.setup_gen_set_flac)
        Me.GroupBox3.Location = New System.Drawing.Point(448, 76)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(412, 44)
        Me.GroupBox3.TabIndex = 78
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Generate"
        '
        'setup_gen_set_st5
        '
        Me.setup_gen_set_st5.AutoSize = True
        Me.setup_gen_set_st5.Location = New System.Drawing.Point(92, 20)
        Me.setup_gen_set_st5.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_gen_set_st5.Name = "setup_gen_set_st5"
        Me.setup_gen_set_st5.Size = New System.Drawing.Size(46, 21)
        Me.setup_gen_set_st5.TabIndex = 79
        Me.setup_gen_set_st5.Text = "st5"
        Me.setup_gen_set_st5.UseVisualStyleBackColor = True
        '
        'setup_gen_set_spec
        '
        Me.setup_gen_set_spec.AutoSize = True
        Me.setup_gen_set_spec.Location = New System.Drawing.Point(192, 20)
        Me.setup_gen_set_spec.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_gen_set_spec.Name = "setup_gen_set_spec"
        Me.setup_gen_set_spec.Size = New System.Drawing.Size(57, 21)
        Me.setup_gen_set_spec.TabIndex = 81
        Me.setup_gen_set_spec.Text = "spec"
        Me.setup_gen_set_spec.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(300, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 17)
        Me.Label17.TabIndex = 72
        Me.Label17.Text = "Flac level"
        '
        'gen_flac_level
        '
        Me.gen_flac_level.Location = New System.Drawing.Point(368, 16)
        Me.gen_flac_level.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_flac_level.Name = "gen_flac_level"
        Me.gen_flac_level.Size = New System.Drawing.Size(36, 22)
        Me.gen_flac_level.TabIndex = 82
        '
        'setup_gen_set_md5
        '
        Me.setup_gen_set_md5.AutoSize = True
        Me.setup_gen_set_md5.Location = New System.Drawing.Point(140, 20)
        Me.setup_gen_set_md5.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_gen_set_md5.Name = "setup_gen_set_md5"
        Me.setup_gen_set_md5.Size = New System.Drawing.Size(54, 21)
        Me.setup_gen_set_md5.TabIndex = 80
        Me.setup_gen_set_md5.Text = "md5"
        Me.setup_gen_set_md5.UseVisualStyleBackColor = True
        '
        'setup_gen_set_ffp
        '
        Me.setup_gen_set_ffp.AutoSize = True
        Me.setup_gen_set_ffp.Location = New System.Drawing.Point(52, 20)
        Me.setup_gen_set_ffp.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_gen_set_ffp.Name = "setup_gen_set_ffp"
        Me.setup_gen_set_ffp.Size = New System.Drawing.Size(43, 21)
        Me.setup_gen_set_ffp.TabIndex = 78
        Me.setup_gen_set_ffp.Text = "ffp"
        Me.setup_gen_set_ffp.UseVisualStyleBackColor = True
        '
        'setup_gen_set_flac
        '
        Me.setup_gen_set_flac.AutoSize = True
        Me.setup_gen_set_flac.Location = New System.Drawing.Point(4, 20)
        Me.setup_gen_set_flac.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_gen_set_flac.Name = "setup_gen_set_flac"
        Me.setup_gen_set_flac.Size = New System.Drawing.Size(49, 21)
        Me.setup_gen_set_flac.TabIndex = 77
        Me.setup_gen_set_flac.Text = "flac"
        Me.setup_gen_set_flac.UseVisualStyleBackColor = True
        '
        'save_pos_siz
        '
        Me.save_pos_siz.AutoSize = True
        Me.save_pos_siz.Location = New System.Drawing.Point(12, 200)
        Me.save_pos_siz.Name = "save_pos_siz"
        Me.save_pos_siz.Size = New System.Drawing.Size(466, 21)
        Me.save_pos_siz.TabIndex = 83
        Me.save_pos_siz.Text = "Save forms positions and sizes when saving (this setting is not saved)"
        Me.save_pos_siz.UseVisualStyleBackColor = True
        '
        'reloadfromfile
        '
        Me.reloadfromfile.Location = New System.Drawing.Point(348, 224)
        Me.reloadfromfile.Margin = New System.Windows.Forms.Padding(4)
        Me.reloadfromfile.Name = "reloadfromfile"
        Me.reloadfromfile.Size = New System.Drawing.Size(104, 39)
        Me.reloadfromfile.TabIndex = 87
        Me.reloadfromfile.Text = "Reload File"
        Me.reloadfromfile.UseVisualStyleBackColor = True
        '
        'savetofile
        '
        Me.savetofile.Location = New System.Drawing.Point(244, 224)
        Me.savetofile.Margin = New System.Windows.Forms.Padding(4)
        Me.savetofile.Name = "savetofile"
        Me.savetofile.Size = New System.Drawing.Size(99, 39)
        Me.savetofile.TabIndex = 86
        Me.savetofile.Text = "Save to File"
        Me.savetofile.UseVisualStyleBackColor = True
        '
        'cancelsettings
        '
        Me.cancelsettings.Location = New System.Drawing.Point(124, 224)
        Me.cancelsettings.Margin = New System.Windows.Forms.Padding(4)
        Me.cancelsettings.Name = "cancelsettings"
        Me.cancelsettings.Size = New System.Drawing.Size(116, 39)
        Me.cancelsettings.TabIndex = 85
        Me.cancelsettings.Text = "Cancel Settings"
        Me.cancelsettings.UseVisualStyleBackColor = True
        '
        'savesettings
        '
        Me.savesettings.Location = New System.Drawing.Point(12, 224)
        Me.savesettings.Margin = New System.Windows.Forms.Padding(4)
        Me.savesettings.Name = "savesettings"
        Me.savesettings.Size = New System.Drawing.Size(108, 39)
        Me.savesettings.TabIndex = 84
        Me.savesettings.Text = "Save Settings"
        Me.savesettings.UseVisualStyleBackColor = True
        '
        'defaults_tab
        '
        Me.defaults_tab.Controls.Add(Me.Radio_gen_to)
        Me.defaults_tab.Controls.Add(Me.setup_listbox_gen_to)
        Me.defaults_tab.Controls.Add(Me.Label4)
        Me.defaults_tab.Controls.Add(Me.setip_sort)
        Me.defaults_tab.Controls.Add(Me.setup_move_down)
        Me.defaults_tab.Controls.Add(Me.setup_move_up)
        Me.defaults_tab.Controls.Add(Me.Radio_to)
        Me.defaults_tab.Controls.Add(Me.Radio_from)
        Me.defaults_tab.Controls.Add(Me.setup_listbox3)
        Me.defaults_tab.Controls.Add(Me.setup_ListBox1)
        Me.defaults_tab.Controls.Add(Me.setup_get_folder)
        Me.defaults_tab.Controls.Add(Me.setup_clr_sel)
        Me.defaults_tab.Controls.Add(Me.setup_clr)
        Me.defaults_tab.Location = New System.Drawing.Point(4, 25)
        Me.defaults_tab.Margin = New System.Windows.Forms.Padding(4)
        Me.defaults_tab.Name = "defaults_tab"
        Me.defaults_tab.Size = New System.Drawing.Size(994, 322)
        Me.defaults_tab.TabIndex = 3
        Me.defaults_tab.Text = "Setup Picks"
        Me.defaults_tab.UseVisualStyleBackColor = True
        '
        'Radio_gen_to
        '
        Me.Radio_gen_to.AutoSize = True
        Me.Radio_gen_to.Location = New System.Drawing.Point(504, 88)
        Me.Radio_gen_to.Margin = New System.Windows.Forms.Padding(4)
        Me.Radio_gen_to.Name = "Radio_gen_to"
        Me.Radio_gen_to.Size = New System.Drawing.Size(193, 21)
        Me.Radio_gen_to.TabIndex = 58
        Me.Radio_gen_to.TabStop = True
        Me.Radio_gen_to.Text = "Generate Flac To Pick List"
        Me.Radio_gen_to.UseVisualStyleBackColor = True
        '
        'setup_listbox_gen_to
        '
        Me.setup_listbox_gen_to.AllowDrop = True
        Me.setup_listbox_gen_to.FormattingEnabled = True
        Me.setup_listbox_gen_to.ItemHeight = 16
        Me.setup_listbox_gen_to.Location = New System.Drawing.Point(504, 112)
        Me.setup_listbox_gen_to.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_listbox_gen_to.Name = "setup_listbox_gen_to"
        Me.setup_listbox_gen_to.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.setup_listbox_gen_to.Size = New System.Drawing.Size(228, 180)
        Me.setup_listbox_gen_to.TabIndex = 61
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(752, 236)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(205, 63)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Save Settings on Setup Tab"
        '
        'setip_sort
        '
        Me.setip_sort.Location = New System.Drawing.Point(144, 52)
        Me.setip_sort.Margin = New System.Windows.Forms.Padding(4)
        Me.setip_sort.Name = "setip_sort"
        Me.setip_sort.Size = New System.Drawing.Size(120, 28)
        Me.setip_sort.TabIndex = 54
        Me.setip_sort.Text = "Sort"
        Me.setip_sort.UseVisualStyleBackColor = True
        '
        'setup_move_down
        '
        Me.setup_move_down.Location = New System.Drawing.Point(272, 52)
        Me.setup_move_down.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_move_down.Name = "setup_move_down"
        Me.setup_move_down.Size = New System.Drawing.Size(120, 28)
        Me.setup_move_down.TabIndex = 55
        Me.setup_move_down.Text = "Move Down"
        Me.setup_move_down.UseVisualStyleBackColor = True
        '
        'setup_move_up
        '
        Me.setup_move_up.Location = New System.Drawing.Point(272, 16)
        Me.setup_move_up.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_move_up.Name = "setup_move_up"
        Me.setup_move_up.Size = New System.Drawing.Size(120, 28)
        Me.setup_move_up.TabIndex = 52
        Me.setup_move_up.Text = "Move Up"
        Me.setup_move_up.UseVisualStyleBackColor = True
        '
        'Radio_to
        '
        Me.Radio_to.AutoSize = True
        Me.Radio_to.Location = New System.Drawing.Point(260, 90)
        Me.Radio_to.Margin = New System.Windows.Forms.Padding(4)
        Me.Radio_to.Name = "Radio_to"
        Me.Radio_to.Size = New System.Drawing.Size(176, 21)
        Me.Radio_to.TabIndex = 57
        Me.Radio_to.TabStop = True
        Me.Radio_to.Text = "Make Wavs To Pick List"
        Me.Radio_to.UseVisualStyleBackColor = True
        '
        'Radio_from
        '
        Me.Radio_from.AutoSize = True
        Me.Radio_from.Location = New System.Drawing.Point(16, 88)
        Me.Radio_from.Margin = New System.Windows.Forms.Padding(4)
        Me.Radio_from.Name = "Radio_from"
        Me.Radio_from.Size = New System.Drawing.Size(141, 21)
        Me.Radio_from.TabIndex = 56
        Me.Radio_from.TabStop = True
        Me.Radio_from.Text = "Get From Pick List"
        Me.Radio_from.UseVisualStyleBackColor = True
        '
        'setup_listbox3
        '
        Me.setup_listbox3.AllowDrop = True
        Me.setup_listbox3.FormattingEnabled = True
        Me.setup_listbox3.ItemHeight = 16
        Me.setup_listbox3.Location = New System.Drawing.Point(260, 112)
        Me.setup_listbox3.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_listbox3.Name = "setup_listbox3"
        Me.setup_listbox3.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.setup_listbox3.Size = New System.Drawing.Size(228, 180)
        Me.setup_listbox3.TabIndex = 60
        '
        'setup_ListBox1
        '
        Me.setup_ListBox1.AllowDrop = True
        Me.setup_ListBox1.FormattingEnabled = True
        Me.setup_ListBox1.ItemHeight = 16
        Me.setup_ListBox1.Location = New System.Drawing.Point(16, 110)
        Me.setup_ListBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_ListBox1.Name = "setup_ListBox1"
        Me.setup_ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.setup_ListBox1.Size = New System.Drawing.Size(229, 180)
        Me.setup_ListBox1.TabIndex = 59
        '
        'setup_get_folder
        '
        Me.setup_get_folder.Location = New System.Drawing.Point(144, 16)
        Me.setup_get_folder.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_get_folder.Name = "setup_get_folder"
        Me.setup_get_folder.Size = New System.Drawing.Size(120, 28)
        Me.setup_get_folder.TabIndex = 51
        Me.setup_get_folder.Text = "Get Folder"
        Me.setup_get_folder.UseVisualStyleBackColor = True
        '
        'setup_clr_sel
        '
        Me.setup_clr_sel.Location = New System.Drawing.Point(16, 52)
        Me.setup_clr_sel.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_clr_sel.Name = "setup_clr_sel"
        Me.setup_clr_sel.Size = New System.Drawing.Size(120, 28)
        Me.setup_clr_sel.TabIndex = 53
        Me.setup_clr_sel.Text = "Clear Selected"
        Me.setup_clr_sel.UseVisualStyleBackColor = True
        '
        'setup_clr
        '
        Me.setup_clr.Location = New System.Drawing.Point(16, 16)
        Me.setup_clr.Margin = New System.Windows.Forms.Padding(4)
        Me.setup_clr.Name = "setup_clr"
        Me.setup_clr.Size = New System.Drawing.Size(120, 28)
        Me.setup_clr.TabIndex = 50
        Me.setup_clr.Text = "Clear All"
        Me.setup_clr.UseVisualStyleBackColor = True
        '
        'generate_tab
        '
        Me.generate_tab.Controls.Add(Me.gen_DataGridView)
        Me.generate_tab.Controls.Add(Me.gen_ProgressBar)
        Me.generate_tab.Controls.Add(Me.gen_curr_file)
        Me.generate_tab.Controls.Add(Me.gen_curr_folder)
        Me.generate_tab.Controls.Add(Me.gen_cancel)
        Me.generate_tab.Controls.Add(Me.gen_GroupBox)
        Me.generate_tab.Location = New System.Drawing.Point(4, 25)
        Me.generate_tab.Margin = New System.Windows.Forms.Padding(4)
        Me.generate_tab.Name = "generate_tab"
        Me.generate_tab.Size = New System.Drawing.Size(994, 322)
        Me.generate_tab.TabIndex = 2
        Me.generate_tab.Text = "Generate"
        Me.generate_tab.UseVisualStyleBackColor = True
        '
        'gen_DataGridView
        '
        Me.gen_DataGridView.AllowDrop = True
        Me.gen_DataGridView.AllowUserToAddRows = False
        Me.gen_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gen_DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gen_dgv_sel, Me.gen_dgv_from, Me.gen_dgv_flac_cnt, Me.gen_dgv_ffp_cnt, Me.gen_dgv_st5_cnt, Me.gen_dgv_md5_cnt, Me.gen_dgv_spec_cnt, Me.gen_dgv_msg})
        Me.gen_DataGridView.ContextMenuStrip = Me.ContextMenuStrip_gen
        Me.gen_DataGridView.Location = New System.Drawing.Point(4, 128)
        Me.gen_DataGridView.Name = "gen_DataGridView"
        Me.gen_DataGridView.RowTemplate.Height = 24
        Me.gen_DataGridView.Size = New System.Drawing.Size(984, 188)
        Me.gen_DataGridView.TabIndex = 49
        '
        'gen_dgv_sel
        '
        Me.gen_dgv_sel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gen_dgv_sel.HeaderText = "sel"
        Me.gen_dgv_sel.Name = "gen_dgv_sel"
        Me.gen_dgv_sel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gen_dgv_sel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.gen_dgv_sel.Width = 32
        '
        'gen_dgv_from
        '
        Me.gen_dgv_from.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gen_dgv_from.HeaderText = "From"
        Me.gen_dgv_from.Name = "gen_dgv_from"
        Me.gen_dgv_from.Width = 65
        '
        'gen_dgv_flac_cnt
        '
        Me.gen_dgv_flac_cnt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gen_dgv_flac_cnt.HeaderText = "flac cnt"
        Me.gen_dgv_flac_cnt.Name = "gen_dgv_flac_cnt"
        Me.gen_dgv_flac_cnt.Width = 78
        '
        'gen_dgv_ffp_cnt
        '
        Me.gen_dgv_ffp_cnt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gen_dgv_ffp_cnt.HeaderText = "ffp cnt"
        Me.gen_dgv_ffp_cnt.Name = "gen_dgv_ffp_cnt"
        Me.gen_dgv_ffp_cnt.Width = 72
        '
        'gen_dgv_st5_cnt
        '
        Me.gen_dgv_st5_cnt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gen_dgv_st5_cnt.HeaderText = "st5 cnt"
        Me.gen_dgv_st5_cnt.Name = "gen_dgv_st5_cnt"
        Me.gen_dgv_st5_cnt.Width = 75
        '
        'gen_dgv_md5_cnt
        '
        Me.gen_dgv_md5_cnt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gen_dgv_md5_cnt.HeaderText = "md5 cnt"
        Me.gen_dgv_md5_cnt.Name = "gen_dgv_md5_cnt"
        Me.gen_dgv_md5_cnt.Width = 83
        '
        'gen_dgv_spec_cnt
        '
        Me.gen_dgv_spec_cnt.HeaderText = "spec cnt"
        Me.gen_dgv_spec_cnt.Name = "gen_dgv_spec_cnt"
        '
        'gen_dgv_msg
        '
        Me.gen_dgv_msg.HeaderText = "msg"
        Me.gen_dgv_msg.Name = "gen_dgv_msg"
        Me.gen_dgv_msg.Visible = False
        '
        'ContextMenuStrip_gen
        '
        Me.ContextMenuStrip_gen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem, Me.gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem, Me.gen_SetAllSelColumnSelectedToolStripMenuItem, Me.gen_SetAllSelColumnUnSelectedToolStripMenuItem, Me.gen_GenCurrentRowToolStripMenuItem, Me.gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem, Me.gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem})
        Me.ContextMenuStrip_gen.Name = "ContextMenuStrip_test"
        Me.ContextMenuStrip_gen.Size = New System.Drawing.Size(494, 158)
        '
        'gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem
        '
        Me.gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem.Name = "gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem"
        Me.gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem.Text = "Open Folder Name of current row in windows explorer"
        '
        'gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem
        '
        Me.gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem.Name = "gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem"
        Me.gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem.Text = "Open Folder Name of current row To Folder in windows explorer"
        '
        'gen_SetAllSelColumnSelectedToolStripMenuItem
        '
        Me.gen_SetAllSelColumnSelectedToolStripMenuItem.Name = "gen_SetAllSelColumnSelectedToolStripMenuItem"
        Me.gen_SetAllSelColumnSelectedToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.gen_SetAllSelColumnSelectedToolStripMenuItem.Text = "Set All Sel Column Selected"
        '
        'gen_SetAllSelColumnUnSelectedToolStripMenuItem
        '
        Me.gen_SetAllSelColumnUnSelectedToolStripMenuItem.Name = "gen_SetAllSelColumnUnSelectedToolStripMenuItem"
        Me.gen_SetAllSelColumnUnSelectedToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.gen_SetAllSelColumnUnSelectedToolStripMenuItem.Text = "Set All Sel Column UnSelected"
        '
        'gen_GenCurrentRowToolStripMenuItem
        '
        Me.gen_GenCurrentRowToolStripMenuItem.Name = "gen_GenCurrentRowToolStripMenuItem"
        Me.gen_GenCurrentRowToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.gen_GenCurrentRowToolStripMenuItem.Text = "Gen Current Row"
        '
        'gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem
        '
        Me.gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem.Name = "gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem"
        Me.gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem.Text = "Copy Selected Gen Grid Rows to Wav Grid"
        '
        'gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem
        '
        Me.gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem.Name = "gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem"
        Me.gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem.Text = "Copy Selected Gen Grid Rows to Test Grid"
        '
        'gen_ProgressBar
        '
        Me.gen_ProgressBar.Location = New System.Drawing.Point(4, 96)
        Me.gen_ProgressBar.Name = "gen_ProgressBar"
        Me.gen_ProgressBar.Size = New System.Drawing.Size(496, 24)
        Me.gen_ProgressBar.TabIndex = 41
        '
        'gen_curr_file
        '
        Me.gen_curr_file.AutoSize = True
        Me.gen_curr_file.Location = New System.Drawing.Point(508, 108)
        Me.gen_curr_file.Name = "gen_curr_file"
        Me.gen_curr_file.Size = New System.Drawing.Size(26, 17)
        Me.gen_curr_file.TabIndex = 40
        Me.gen_curr_file.Text = "file"
        '
        'gen_curr_folder
        '
        Me.gen_curr_folder.AutoSize = True
        Me.gen_curr_folder.Location = New System.Drawing.Point(508, 92)
        Me.gen_curr_folder.Name = "gen_curr_folder"
        Me.gen_curr_folder.Size = New System.Drawing.Size(44, 17)
        Me.gen_curr_folder.TabIndex = 39
        Me.gen_curr_folder.Text = "folder"
        '
        'gen_cancel
        '
        Me.gen_cancel.Enabled = False
        Me.gen_cancel.Location = New System.Drawing.Point(900, 16)
        Me.gen_cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_cancel.Name = "gen_cancel"
        Me.gen_cancel.Size = New System.Drawing.Size(76, 24)
        Me.gen_cancel.TabIndex = 38
        Me.gen_cancel.Text = "Cancel"
        Me.gen_cancel.UseVisualStyleBackColor = True
        '
        'gen_GroupBox
        '
        Me.gen_GroupBox.Controls.Add(Me.gen_set_st5)
        Me.gen_GroupBox.Controls.Add(Me.gen_set_spec)
        Me.gen_GroupBox.Controls.Add(Me.gen_output_folder)
        Me.gen_GroupBox.Controls.Add(Me.gen_get_output_folder)
        Me.gen_GroupBox.Controls.Add(Me.gen_show_get_folders_tab)
        Me.gen_GroupBox.Controls.Add(Me.gen_execute_sel)
        Me.gen_GroupBox.Controls.Add(Me.gen_set_ffp)
        Me.gen_GroupBox.Controls.Add(Me.gen_set_md5)
        Me.gen_GroupBox.Controls.Add(Me.gen_clear_after)
        Me.gen_GroupBox.Controls.Add(Me.gen_execute)
        Me.gen_GroupBox.Controls.Add(Me.gen_set_flac)
        Me.gen_GroupBox.Controls.Add(Me.gen_get_folder)
        Me.gen_GroupBox.Controls.Add(Me.gen_get_subfolders)
        Me.gen_GroupBox.Controls.Add(Me.gen_clear_sel)
        Me.gen_GroupBox.Controls.Add(Me.gen_clear_all)
        Me.gen_GroupBox.Location = New System.Drawing.Point(4, 8)
        Me.gen_GroupBox.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gen_GroupBox.Name = "gen_GroupBox"
        Me.gen_GroupBox.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gen_GroupBox.Size = New System.Drawing.Size(886, 84)
        Me.gen_GroupBox.TabIndex = 31
        Me.gen_GroupBox.TabStop = False
        '
        'gen_set_st5
        '
        Me.gen_set_st5.AutoSize = True
        Me.gen_set_st5.Location = New System.Drawing.Point(484, 40)
        Me.gen_set_st5.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_set_st5.Name = "gen_set_st5"
        Me.gen_set_st5.Size = New System.Drawing.Size(46, 21)
        Me.gen_set_st5.TabIndex = 44
        Me.gen_set_st5.Text = "st5"
        Me.gen_set_st5.UseVisualStyleBackColor = True
        '
        'gen_set_spec
        '
        Me.gen_set_spec.AutoSize = True
        Me.gen_set_spec.Location = New System.Drawing.Point(580, 40)
        Me.gen_set_spec.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_set_spec.Name = "gen_set_spec"
        Me.gen_set_spec.Size = New System.Drawing.Size(57, 21)
        Me.gen_set_spec.TabIndex = 46
        Me.gen_set_spec.Text = "spec"
        Me.gen_set_spec.UseVisualStyleBackColor = True
        '
        'gen_output_folder
        '
        Me.gen_output_folder.AllowDrop = True
        Me.gen_output_folder.FormattingEnabled = True
        Me.gen_output_folder.Location = New System.Drawing.Point(460, 12)
        Me.gen_output_folder.Name = "gen_output_folder"
        Me.gen_output_folder.Size = New System.Drawing.Size(420, 24)
        Me.gen_output_folder.TabIndex = 37
        '
        'gen_get_output_folder
        '
        Me.gen_get_output_folder.Location = New System.Drawing.Point(392, 12)
        Me.gen_get_output_folder.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_get_output_folder.Name = "gen_get_output_folder"
        Me.gen_get_output_folder.Size = New System.Drawing.Size(68, 24)
        Me.gen_get_output_folder.TabIndex = 36
        Me.gen_get_output_folder.Text = "Flac To"
        Me.gen_get_output_folder.UseVisualStyleBackColor = True
        '
        'gen_show_get_folders_tab
        '
        Me.gen_show_get_folders_tab.Location = New System.Drawing.Point(732, 52)
        Me.gen_show_get_folders_tab.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_show_get_folders_tab.Name = "gen_show_get_folders_tab"
        Me.gen_show_get_folders_tab.Size = New System.Drawing.Size(148, 28)
        Me.gen_show_get_folders_tab.TabIndex = 48
        Me.gen_show_get_folders_tab.Text = "Show pick folder tab"
        Me.gen_show_get_folders_tab.UseVisualStyleBackColor = True
        '
        'gen_execute_sel
        '
        Me.gen_execute_sel.Location = New System.Drawing.Point(264, 48)
        Me.gen_execute_sel.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_execute_sel.Name = "gen_execute_sel"
        Me.gen_execute_sel.Size = New System.Drawing.Size(120, 28)
        Me.gen_execute_sel.TabIndex = 41
        Me.gen_execute_sel.Text = "Gen Selected"
        Me.gen_execute_sel.UseVisualStyleBackColor = True
        '
        'gen_set_ffp
        '
        Me.gen_set_ffp.AutoSize = True
        Me.gen_set_ffp.Location = New System.Drawing.Point(436, 40)
        Me.gen_set_ffp.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_set_ffp.Name = "gen_set_ffp"
        Me.gen_set_ffp.Size = New System.Drawing.Size(43, 21)
        Me.gen_set_ffp.TabIndex = 43
        Me.gen_set_ffp.Text = "ffp"
        Me.gen_set_ffp.UseVisualStyleBackColor = True
        '
        'gen_set_md5
        '
        Me.gen_set_md5.AutoSize = True
        Me.gen_set_md5.Location = New System.Drawing.Point(528, 40)
        Me.gen_set_md5.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_set_md5.Name = "gen_set_md5"
        Me.gen_set_md5.Size = New System.Drawing.Size(54, 21)
        Me.gen_set_md5.TabIndex = 45
        Me.gen_set_md5.Text = "md5"
        Me.gen_set_md5.UseVisualStyleBackColor = True
        '
        'gen_clear_after
        '
        Me.gen_clear_after.AutoSize = True
        Me.gen_clear_after.Location = New System.Drawing.Point(388, 60)
        Me.gen_clear_after.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_clear_after.Name = "gen_clear_after"
        Me.gen_clear_after.Size = New System.Drawing.Size(98, 21)
        Me.gen_clear_after.TabIndex = 47
        Me.gen_clear_after.Text = "Reset After"
        Me.gen_clear_after.UseVisualStyleBackColor = True
        '
        'gen_execute
        '
        Me.gen_execute.Location = New System.Drawing.Point(264, 12)
        Me.gen_execute.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_execute.Name = "gen_execute"
        Me.gen_execute.Size = New System.Drawing.Size(120, 28)
        Me.gen_execute.TabIndex = 35
        Me.gen_execute.Text = "Gen All"
        Me.gen_execute.UseVisualStyleBackColor = True
        '
        'gen_set_flac
        '
        Me.gen_set_flac.AutoSize = True
        Me.gen_set_flac.Location = New System.Drawing.Point(388, 40)
        Me.gen_set_flac.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_set_flac.Name = "gen_set_flac"
        Me.gen_set_flac.Size = New System.Drawing.Size(49, 21)
        Me.gen_set_flac.TabIndex = 42
        Me.gen_set_flac.Text = "flac"
        Me.gen_set_flac.UseVisualStyleBackColor = True
        '
        'gen_get_folder
        '
        Me.gen_get_folder.Location = New System.Drawing.Point(136, 12)
        Me.gen_get_folder.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_get_folder.Name = "gen_get_folder"
        Me.gen_get_folder.Size = New System.Drawing.Size(120, 28)
        Me.gen_get_folder.TabIndex = 34
        Me.gen_get_folder.Text = "Get Folder"
        Me.gen_get_folder.UseVisualStyleBackColor = True
        '
        'gen_get_subfolders
        '
        Me.gen_get_subfolders.Location = New System.Drawing.Point(136, 48)
        Me.gen_get_subfolders.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_get_subfolders.Name = "gen_get_subfolders"
        Me.gen_get_subfolders.Size = New System.Drawing.Size(120, 28)
        Me.gen_get_subfolders.TabIndex = 40
        Me.gen_get_subfolders.Text = "Get SubFolders"
        Me.gen_get_subfolders.UseVisualStyleBackColor = True
        '
        'gen_clear_sel
        '
        Me.gen_clear_sel.Location = New System.Drawing.Point(8, 48)
        Me.gen_clear_sel.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_clear_sel.Name = "gen_clear_sel"
        Me.gen_clear_sel.Size = New System.Drawing.Size(120, 28)
        Me.gen_clear_sel.TabIndex = 39
        Me.gen_clear_sel.Text = "Clear Selected"
        Me.gen_clear_sel.UseVisualStyleBackColor = True
        '
        'gen_clear_all
        '
        Me.gen_clear_all.Location = New System.Drawing.Point(8, 12)
        Me.gen_clear_all.Margin = New System.Windows.Forms.Padding(4)
        Me.gen_clear_all.Name = "gen_clear_all"
        Me.gen_clear_all.Size = New System.Drawing.Size(120, 28)
        Me.gen_clear_all.TabIndex = 33
        Me.gen_clear_all.Text = "Clear All"
        Me.gen_clear_all.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip_test
        '
        Me.ContextMenuStrip_test.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFolderToolStripMenuItem, Me.SetAllSelColumnSelectedToolStripMenuItem, Me.SetAllSelColumnUnSelectedToolStripMenuItem, Me.TestCurrentRowToolStripMenuItem, Me.CopySelectedTestGridRowsToWavGridToolStripMenuItem, Me.CopySelectedTestGridRowsToGenGridToolStripMenuItem})
        Me.ContextMenuStrip_test.Name = "ContextMenuStrip_test"
        Me.ContextMenuStrip_test.Size = New System.Drawing.Size(427, 136)
        '
        'OpenFolderToolStripMenuItem
        '
        Me.OpenFolderToolStripMenuItem.Name = "OpenFolderToolStripMenuItem"
        Me.OpenFolderToolStripMenuItem.Size = New System.Drawing.Size(426, 22)
        Me.OpenFolderToolStripMenuItem.Text = "Open Folder Name of current row in windows explorer"
        '
        'SetAllSelColumnSelectedToolStripMenuItem
        '
        Me.SetAllSelColumnSelectedToolStripMenuItem.Name = "SetAllSelColumnSelectedToolStripMenuItem"
        Me.SetAllSelColumnSelectedToolStripMenuItem.Size = New System.Drawing.Size(426, 22)
        Me.SetAllSelColumnSelectedToolStripMenuItem.Text = "Set All Sel Column Selected"
        '
        'SetAllSelColumnUnSelectedToolStripMenuItem
        '
        Me.SetAllSelColumnUnSelectedToolStripMenuItem.Name = "SetAllSelColumnUnSelectedToolStripMenuItem"
        Me.SetAllSelColumnUnSelectedToolStripMenuItem.Size = New System.Drawing.Size(426, 22)
        Me.SetAllSelColumnUnSelectedToolStripMenuItem.Text = "Set All Sel Column UnSelected"
        '
        'TestCurrentRowToolStripMenuItem
        '
        Me.TestCurrentRowToolStripMenuItem.Name = "TestCurrentRowToolStripMenuItem"
        Me.TestCurrentRowToolStripMenuItem.Size = New System.Drawing.Size(426, 22)
        Me.TestCurrentRowToolStripMenuItem.Text = "Test Current Row"
        '
        'CopySelectedTestGridRowsToWavGridToolStripMenuItem
        '
        Me.CopySelectedTestGridRowsToWavGridToolStripMenuItem.Name = "CopySelectedTestGridRowsToWavGridToolStripMenuItem"
        Me.CopySelectedTestGridRowsToWavGridToolStripMenuItem.Size = New System.Drawing.Size(426, 22)
        Me.CopySelectedTestGridRowsToWavGridToolStripMenuItem.Text = "Copy Selected Test Grid Rows to Wav Grid"
        '
        'CopySelectedTestGridRowsToGenGridToolStripMenuItem
        '
        Me.CopySelectedTestGridRowsToGenGridToolStripMenuItem.Name = "CopySelectedTestGridRowsToGenGridToolStripMenuItem"
        Me.CopySelectedTestGridRowsToGenGridToolStripMenuItem.Size = New System.Drawing.Size(426, 22)
        Me.CopySelectedTestGridRowsToGenGridToolStripMenuItem.Text = "Copy Selected Test Grid Rows to Gen Grid"
        '
        'test_tab
        '
        Me.test_tab.BackColor = System.Drawing.SystemColors.Control
        Me.test_tab.Controls.Add(Me.test_DataGridView)
        Me.test_tab.Controls.Add(Me.test_ProgressBar)
        Me.test_tab.Controls.Add(Me.test_curr_file)
        Me.test_tab.Controls.Add(Me.test_curr_folder)
        Me.test_tab.Controls.Add(Me.test_cancel)
        Me.test_tab.Controls.Add(Me.test_GroupBox)
        Me.test_tab.Location = New System.Drawing.Point(4, 25)
        Me.test_tab.Margin = New System.Windows.Forms.Padding(4)
        Me.test_tab.Name = "test_tab"
        Me.test_tab.Padding = New System.Windows.Forms.Padding(4)
        Me.test_tab.Size = New System.Drawing.Size(994, 322)
        Me.test_tab.TabIndex = 1
        Me.test_tab.Text = "Test"
        Me.test_tab.UseVisualStyleBackColor = True
        '
        'test_DataGridView
        '
        Me.test_DataGridView.AllowDrop = True
        Me.test_DataGridView.AllowUserToAddRows = False
        Me.test_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.test_DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.test_dgv_sel, Me.test_dgv_folder, Me.test_dgv_fs, Me.test_dgv_ffp, Me.test_dgv_md5_fs, Me.test_dgv_md5_txt, Me.test_dgv_md5_wav, Me.test_dgv_md5_oth, Me.test_dgv_msg})
        Me.test_DataGridView.ContextMenuStrip = Me.ContextMenuStrip_test
        Me.test_DataGridView.Location = New System.Drawing.Point(4, 128)
        Me.test_DataGridView.Name = "test_DataGridView"
        Me.test_DataGridView.RowTemplate.Height = 24
        Me.test_DataGridView.Size = New System.Drawing.Size(984, 188)
        Me.test_DataGridView.TabIndex = 32
        '
        'test_dgv_sel
        '
        Me.test_dgv_sel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.test_dgv_sel.HeaderText = "sel"
        Me.test_dgv_sel.Name = "test_dgv_sel"
        Me.test_dgv_sel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.test_dgv_sel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.test_dgv_sel.Width = 32
        '
        'test_dgv_folder
        '
        Me.test_dgv_folder.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.test_dgv_folder.HeaderText = "Folder"
        Me.test_dgv_folder.Name = "test_dgv_folder"
        Me.test_dgv_folder.Width = 73
        '
        'test_dgv_fs
        '
        Me.test_dgv_fs.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.test_dgv_fs.HeaderText = "f/s"
        Me.test_dgv_fs.Name = "test_dgv_fs"
        Me.test_dgv_fs.Width = 48
        '
        'test_dgv_ffp
        '
        Me.test_dgv_ffp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.test_dgv_ffp.HeaderText = "ffp/st5"
        Me.test_dgv_ffp.Name = "test_dgv_ffp"
        Me.test_dgv_ffp.Width = 72
        '
        'test_dgv_md5_fs
        '
        Me.test_dgv_md5_fs.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.test_dgv_md5_fs.HeaderText = "md5 f/s"
        Me.test_dgv_md5_fs.Name = "test_dgv_md5_fs"
        Me.test_dgv_md5_fs.Width = 79
        '
        'test_dgv_md5_txt
        '
        Me.test_dgv_md5_txt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.test_dgv_md5_txt.HeaderText = "md5 txt"
        Me.test_dgv_md5_txt.Name = "test_dgv_md5_txt"
        Me.test_dgv_md5_txt.Width = 78
        '
        'test_dgv_md5_wav
        '
        Me.test_dgv_md5_wav.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.test_dgv_md5_wav.HeaderText = "md5 wav"
        Me.test_dgv_md5_wav.Name = "test_dgv_md5_wav"
        Me.test_dgv_md5_wav.Width = 88
        '
        'test_dgv_md5_oth
        '
        Me.test_dgv_md5_oth.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.test_dgv_md5_oth.HeaderText = "md5 oth"
        Me.test_dgv_md5_oth.Name = "test_dgv_md5_oth"
        Me.test_dgv_md5_oth.Width = 84
        '
        'test_dgv_msg
        '
        Me.test_dgv_msg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.test_dgv_msg.HeaderText = "msg"
        Me.test_dgv_msg.Name = "test_dgv_msg"
        Me.test_dgv_msg.Visible = False
        '
        'test_ProgressBar
        '
        Me.test_ProgressBar.Location = New System.Drawing.Point(4, 96)
        Me.test_ProgressBar.Name = "test_ProgressBar"
        Me.test_ProgressBar.Size = New System.Drawing.Size(496, 24)
        Me.test_ProgressBar.TabIndex = 38
        '
        'test_curr_file
        '
        Me.test_curr_file.AutoSize = True
        Me.test_curr_file.Location = New System.Drawing.Point(508, 108)
        Me.test_curr_file.Name = "test_curr_file"
        Me.test_curr_file.Size = New System.Drawing.Size(26, 17)
        Me.test_curr_file.TabIndex = 37
        Me.test_curr_file.Text = "file"
        '
        'test_curr_folder
        '
        Me.test_curr_folder.AutoSize = True
        Me.test_curr_folder.Location = New System.Drawing.Point(508, 92)
        Me.test_curr_folder.Name = "test_curr_folder"
        Me.test_curr_folder.Size = New System.Drawing.Size(44, 17)
        Me.test_curr_folder.TabIndex = 36
        Me.test_curr_folder.Text = "folder"
        '
        'test_cancel
        '
        Me.test_cancel.Enabled = False
        Me.test_cancel.Location = New System.Drawing.Point(900, 16)
        Me.test_cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.test_cancel.Name = "test_cancel"
        Me.test_cancel.Size = New System.Drawing.Size(76, 24)
        Me.test_cancel.TabIndex = 26
        Me.test_cancel.Text = "Cancel"
        Me.test_cancel.UseVisualStyleBackColor = True
        '
        'test_GroupBox
        '
        Me.test_GroupBox.Controls.Add(Me.test_show_get_folders_tab)
        Me.test_GroupBox.Controls.Add(Me.test_mycs_md5)
        Me.test_GroupBox.Controls.Add(Me.test_execute_sel)
        Me.test_GroupBox.Controls.Add(Me.test_mycs_ffp)
        Me.test_GroupBox.Controls.Add(Me.test_st5)
        Me.test_GroupBox.Controls.Add(Me.test_ffp)
        Me.test_GroupBox.Controls.Add(Me.test_md5)
        Me.test_GroupBox.Controls.Add(Me.test_shn)
        Me.test_GroupBox.Controls.Add(Me.test_clear_after)
        Me.test_GroupBox.Controls.Add(Me.test_execute)
        Me.test_GroupBox.Controls.Add(Me.test_flac)
        Me.test_GroupBox.Controls.Add(Me.test_get_folder)
        Me.test_GroupBox.Controls.Add(Me.test_get_subfolders)
        Me.test_GroupBox.Controls.Add(Me.test_clear_sel)
        Me.test_GroupBox.Controls.Add(Me.test_clear_all)
        Me.test_GroupBox.Location = New System.Drawing.Point(4, 8)
        Me.test_GroupBox.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.test_GroupBox.Name = "test_GroupBox"
        Me.test_GroupBox.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.test_GroupBox.Size = New System.Drawing.Size(886, 84)
        Me.test_GroupBox.TabIndex = 30
        Me.test_GroupBox.TabStop = False
        '
        'test_show_get_folders_tab
        '
        Me.test_show_get_folders_tab.Location = New System.Drawing.Point(732, 52)
        Me.test_show_get_folders_tab.Margin = New System.Windows.Forms.Padding(4)
        Me.test_show_get_folders_tab.Name = "test_show_get_folders_tab"
        Me.test_show_get_folders_tab.Size = New System.Drawing.Size(148, 28)
        Me.test_show_get_folders_tab.TabIndex = 31
        Me.test_show_get_folders_tab.Text = "Show pick folder tab"
        Me.test_show_get_folders_tab.UseVisualStyleBackColor = True
        '
        'test_mycs_md5
        '
        Me.test_mycs_md5.AutoSize = True
        Me.test_mycs_md5.Location = New System.Drawing.Point(700, 16)
        Me.test_mycs_md5.Margin = New System.Windows.Forms.Padding(4)
        Me.test_mycs_md5.Name = "test_mycs_md5"
        Me.test_mycs_md5.Size = New System.Drawing.Size(90, 21)
        Me.test_mycs_md5.TabIndex = 25
        Me.test_mycs_md5.Text = "mycs md5"
        Me.test_mycs_md5.UseVisualStyleBackColor = True
        '
        'test_execute_sel
        '
        Me.test_execute_sel.Location = New System.Drawing.Point(264, 48)
        Me.test_execute_sel.Margin = New System.Windows.Forms.Padding(4)
        Me.test_execute_sel.Name = "test_execute_sel"
        Me.test_execute_sel.Size = New System.Drawing.Size(120, 28)
        Me.test_execute_sel.TabIndex = 29
        Me.test_execute_sel.Text = "Test Selected"
        Me.test_execute_sel.UseVisualStyleBackColor = True
        '
        'test_mycs_ffp
        '
        Me.test_mycs_ffp.AutoSize = True
        Me.test_mycs_ffp.Location = New System.Drawing.Point(624, 16)
        Me.test_mycs_ffp.Margin = New System.Windows.Forms.Padding(4)
        Me.test_mycs_ffp.Name = "test_mycs_ffp"
        Me.test_mycs_ffp.Size = New System.Drawing.Size(79, 21)
        Me.test_mycs_ffp.TabIndex = 24
        Me.test_mycs_ffp.Text = "mycs ffp"
        Me.test_mycs_ffp.UseVisualStyleBackColor = True
        '
        'test_st5
        '
        Me.test_st5.AutoSize = True
        Me.test_st5.Location = New System.Drawing.Point(528, 16)
        Me.test_st5.Margin = New System.Windows.Forms.Padding(4)
        Me.test_st5.Name = "test_st5"
        Me.test_st5.Size = New System.Drawing.Size(46, 21)
        Me.test_st5.TabIndex = 22
        Me.test_st5.Text = "st5"
        Me.test_st5.UseVisualStyleBackColor = True
        '
        'test_ffp
        '
        Me.test_ffp.AutoSize = True
        Me.test_ffp.Location = New System.Drawing.Point(484, 16)
        Me.test_ffp.Margin = New System.Windows.Forms.Padding(4)
        Me.test_ffp.Name = "test_ffp"
        Me.test_ffp.Size = New System.Drawing.Size(43, 21)
        Me.test_ffp.TabIndex = 21
        Me.test_ffp.Text = "ffp"
        Me.test_ffp.UseVisualStyleBackColor = True
        '
        'test_md5
        '
        Me.test_md5.AutoSize = True
        Me.test_md5.Location = New System.Drawing.Point(572, 16)
        Me.test_md5.Margin = New System.Windows.Forms.Padding(4)
        Me.test_md5.Name = "test_md5"
        Me.test_md5.Size = New System.Drawing.Size(54, 21)
        Me.test_md5.TabIndex = 23
        Me.test_md5.Text = "md5"
        Me.test_md5.UseVisualStyleBackColor = True
        '
        'test_shn
        '
        Me.test_shn.AutoSize = True
        Me.test_shn.Location = New System.Drawing.Point(436, 16)
        Me.test_shn.Margin = New System.Windows.Forms.Padding(4)
        Me.test_shn.Name = "test_shn"
        Me.test_shn.Size = New System.Drawing.Size(50, 21)
        Me.test_shn.TabIndex = 20
        Me.test_shn.Text = "shn"
        Me.test_shn.UseVisualStyleBackColor = True
        '
        'test_clear_after
        '
        Me.test_clear_after.AutoSize = True
        Me.test_clear_after.Location = New System.Drawing.Point(388, 60)
        Me.test_clear_after.Margin = New System.Windows.Forms.Padding(4)
        Me.test_clear_after.Name = "test_clear_after"
        Me.test_clear_after.Size = New System.Drawing.Size(98, 21)
        Me.test_clear_after.TabIndex = 30
        Me.test_clear_after.Text = "Reset After"
        Me.test_clear_after.UseVisualStyleBackColor = True
        '
        'test_execute
        '
        Me.test_execute.Location = New System.Drawing.Point(264, 12)
        Me.test_execute.Margin = New System.Windows.Forms.Padding(4)
        Me.test_execute.Name = "test_execute"
        Me.test_execute.Size = New System.Drawing.Size(120, 28)
        Me.test_execute.TabIndex = 18
        Me.test_execute.Text = "Test All"
        Me.test_execute.UseVisualStyleBackColor = True
        '
        'test_flac
        '
        Me.test_flac.AutoSize = True
        Me.test_flac.Location = New System.Drawing.Point(388, 16)
        Me.test_flac.Margin = New System.Windows.Forms.Padding(4)
        Me.test_flac.Name = "test_flac"
        Me.test_flac.Size = New System.Drawing.Size(49, 21)
        Me.test_flac.TabIndex = 19
        Me.test_flac.Text = "flac"
        Me.test_flac.UseVisualStyleBackColor = True
        '
        'test_get_folder
        '
        Me.test_get_folder.Location = New System.Drawing.Point(136, 12)
        Me.test_get_folder.Margin = New System.Windows.Forms.Padding(4)
        Me.test_get_folder.Name = "test_get_folder"
        Me.test_get_folder.Size = New System.Drawing.Size(120, 28)
        Me.test_get_folder.TabIndex = 17
        Me.test_get_folder.Text = "Get Folder"
        Me.test_get_folder.UseVisualStyleBackColor = True
        '
        'test_get_subfolders
        '
        Me.test_get_subfolders.Location = New System.Drawing.Point(136, 48)
        Me.test_get_subfolders.Margin = New System.Windows.Forms.Padding(4)
        Me.test_get_subfolders.Name = "test_get_subfolders"
        Me.test_get_subfolders.Size = New System.Drawing.Size(120, 28)
        Me.test_get_subfolders.TabIndex = 28
        Me.test_get_subfolders.Text = "Get SubFolders"
        Me.test_get_subfolders.UseVisualStyleBackColor = True
        '
        'test_clear_sel
        '
        Me.test_clear_sel.Location = New System.Drawing.Point(8, 48)
        Me.test_clear_sel.Margin = New System.Windows.Forms.Padding(4)
        Me.test_clear_sel.Name = "test_clear_sel"
        Me.test_clear_sel.Size = New System.Drawing.Size(120, 28)
        Me.test_clear_sel.TabIndex = 27
        Me.test_clear_sel.Text = "Clear Selected"
        Me.test_clear_sel.UseVisualStyleBackColor = True
        '
        'test_clear_all
        '
        Me.test_clear_all.Location = New System.Drawing.Point(8, 12)
        Me.test_clear_all.Margin = New System.Windows.Forms.Padding(4)
        Me.test_clear_all.Name = "test_clear_all"
        Me.test_clear_all.Size = New System.Drawing.Size(120, 28)
        Me.test_clear_all.TabIndex = 16
        Me.test_clear_all.Text = "Clear All"
        Me.test_clear_all.UseVisualStyleBackColor = True
        '
        'wav_tab
        '
        Me.wav_tab.Controls.Add(Me.wav_DataGridView)
        Me.wav_tab.Controls.Add(Me.wav_ProgressBar)
        Me.wav_tab.Controls.Add(Me.wav_curr_file)
        Me.wav_tab.Controls.Add(Me.wav_curr_folder)
        Me.wav_tab.Controls.Add(Me.wav_cancel)
        Me.wav_tab.Controls.Add(Me.wav_GroupBox)
        Me.wav_tab.Location = New System.Drawing.Point(4, 25)
        Me.wav_tab.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_tab.Name = "wav_tab"
        Me.wav_tab.Padding = New System.Windows.Forms.Padding(4)
        Me.wav_tab.Size = New System.Drawing.Size(994, 322)
        Me.wav_tab.TabIndex = 0
        Me.wav_tab.Text = "Make Wavs"
        Me.wav_tab.UseVisualStyleBackColor = True
        '
        'wav_DataGridView
        '
        Me.wav_DataGridView.AllowDrop = True
        Me.wav_DataGridView.AllowUserToAddRows = False
        Me.wav_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.wav_DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.wav_dgv_sel, Me.wav_dgv_from, Me.wav_dgv_spec, Me.wav_dgv_dgf, Me.wav_dgv_wav_cnt, Me.wav_dgv_spec_cnt, Me.wav_dgv_msg, Me.wav_dgv_just_folder_name})
        Me.wav_DataGridView.ContextMenuStrip = Me.ContextMenuStrip_wav
        Me.wav_DataGridView.Location = New System.Drawing.Point(5, 127)
        Me.wav_DataGridView.Name = "wav_DataGridView"
        Me.wav_DataGridView.RowTemplate.Height = 24
        Me.wav_DataGridView.Size = New System.Drawing.Size(984, 188)
        Me.wav_DataGridView.TabIndex = 15
        '
        'wav_dgv_sel
        '
        Me.wav_dgv_sel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.wav_dgv_sel.HeaderText = "sel"
        Me.wav_dgv_sel.Name = "wav_dgv_sel"
        Me.wav_dgv_sel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.wav_dgv_sel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.wav_dgv_sel.Width = 32
        '
        'wav_dgv_from
        '
        Me.wav_dgv_from.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.wav_dgv_from.HeaderText = "From"
        Me.wav_dgv_from.Name = "wav_dgv_from"
        Me.wav_dgv_from.Width = 65
        '
        'wav_dgv_spec
        '
        Me.wav_dgv_spec.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.wav_dgv_spec.HeaderText = "spec"
        Me.wav_dgv_spec.Name = "wav_dgv_spec"
        Me.wav_dgv_spec.Width = 42
        '
        'wav_dgv_dgf
        '
        Me.wav_dgv_dgf.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.wav_dgv_dgf.HeaderText = "dgf"
        Me.wav_dgv_dgf.Name = "wav_dgv_dgf"
        Me.wav_dgv_dgf.Width = 42
        '
        'wav_dgv_wav_cnt
        '
        Me.wav_dgv_wav_cnt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.wav_dgv_wav_cnt.HeaderText = "wav cnt"
        Me.wav_dgv_wav_cnt.Name = "wav_dgv_wav_cnt"
        Me.wav_dgv_wav_cnt.Width = 80
        '
        'wav_dgv_spec_cnt
        '
        Me.wav_dgv_spec_cnt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.wav_dgv_spec_cnt.HeaderText = "spec cnt"
        Me.wav_dgv_spec_cnt.Name = "wav_dgv_spec_cnt"
        Me.wav_dgv_spec_cnt.Width = 86
        '
        'wav_dgv_msg
        '
        Me.wav_dgv_msg.HeaderText = "msg"
        Me.wav_dgv_msg.Name = "wav_dgv_msg"
        Me.wav_dgv_msg.Visible = False
        '
        'wav_dgv_just_folder_name
        '
        Me.wav_dgv_just_folder_name.HeaderText = "wav_dgv_just_folder_name"
        Me.wav_dgv_just_folder_name.Name = "wav_dgv_just_folder_name"
        Me.wav_dgv_just_folder_name.Visible = False
        '
        'ContextMenuStrip_wav
        '
        Me.ContextMenuStrip_wav.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem, Me.wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem, Me.wav_SetAllSelColumnSelectedToolStripMenuItem, Me.wav_SetAllSelColumnUnSelectedToolStripMenuItem, Me.wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem, Me.wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem, Me.wav_wavCurrentRowToolStripMenuItem, Me.wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem, Me.wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem, Me.SortGridByFullFolderNameToolStripMenuItem, Me.SortGridByJustFolderNameToolStripMenuItem})
        Me.ContextMenuStrip_wav.Name = "ContextMenuStrip_test"
        Me.ContextMenuStrip_wav.Size = New System.Drawing.Size(494, 246)
        '
        'wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem
        '
        Me.wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem.Name = "wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem"
        Me.wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem.Text = "Open Folder Name of current row in windows explorer"
        '
        'wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem
        '
        Me.wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem.Name = "wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem"
        Me.wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem.Text = "Open Folder Name of current row To Folder in windows explorer"
        '
        'wav_SetAllSelColumnSelectedToolStripMenuItem
        '
        Me.wav_SetAllSelColumnSelectedToolStripMenuItem.Name = "wav_SetAllSelColumnSelectedToolStripMenuItem"
        Me.wav_SetAllSelColumnSelectedToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.wav_SetAllSelColumnSelectedToolStripMenuItem.Text = "Set All Sel Column Selected"
        '
        'wav_SetAllSelColumnUnSelectedToolStripMenuItem
        '
        Me.wav_SetAllSelColumnUnSelectedToolStripMenuItem.Name = "wav_SetAllSelColumnUnSelectedToolStripMenuItem"
        Me.wav_SetAllSelColumnUnSelectedToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.wav_SetAllSelColumnUnSelectedToolStripMenuItem.Text = "Set All Sel Column UnSelected"
        '
        'wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem
        '
        Me.wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem.Name = "wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem"
        Me.wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem.Text = "Set All Spec Column to Above Spec Value"
        '
        'wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem
        '
        Me.wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem.Name = "wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem"
        Me.wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem.Text = "Set All Dgf Column to Above Dgf Value"
        '
        'wav_wavCurrentRowToolStripMenuItem
        '
        Me.wav_wavCurrentRowToolStripMenuItem.Name = "wav_wavCurrentRowToolStripMenuItem"
        Me.wav_wavCurrentRowToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.wav_wavCurrentRowToolStripMenuItem.Text = "Make Wavs Current Row"
        '
        'wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem
        '
        Me.wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem.Name = "wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem"
        Me.wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem.Text = "Copy Selected Wav Grid Rows to Gen Grid"
        '
        'wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem
        '
        Me.wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem.Name = "wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem"
        Me.wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem.Text = "Copy Selected Wav Grid Rows to Test Grid"
        '
        'SortGridByFullFolderNameToolStripMenuItem
        '
        Me.SortGridByFullFolderNameToolStripMenuItem.Name = "SortGridByFullFolderNameToolStripMenuItem"
        Me.SortGridByFullFolderNameToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.SortGridByFullFolderNameToolStripMenuItem.Text = "Sort Grid by Full Folder Name"
        '
        'SortGridByJustFolderNameToolStripMenuItem
        '
        Me.SortGridByJustFolderNameToolStripMenuItem.Name = "SortGridByJustFolderNameToolStripMenuItem"
        Me.SortGridByJustFolderNameToolStripMenuItem.Size = New System.Drawing.Size(493, 22)
        Me.SortGridByJustFolderNameToolStripMenuItem.Text = "Sort Grid by Just Folder Name"
        '
        'wav_ProgressBar
        '
        Me.wav_ProgressBar.Location = New System.Drawing.Point(5, 95)
        Me.wav_ProgressBar.Name = "wav_ProgressBar"
        Me.wav_ProgressBar.Size = New System.Drawing.Size(496, 24)
        Me.wav_ProgressBar.TabIndex = 47
        '
        'wav_curr_file
        '
        Me.wav_curr_file.AutoSize = True
        Me.wav_curr_file.Location = New System.Drawing.Point(509, 107)
        Me.wav_curr_file.Name = "wav_curr_file"
        Me.wav_curr_file.Size = New System.Drawing.Size(26, 17)
        Me.wav_curr_file.TabIndex = 46
        Me.wav_curr_file.Text = "file"
        '
        'wav_curr_folder
        '
        Me.wav_curr_folder.AutoSize = True
        Me.wav_curr_folder.Location = New System.Drawing.Point(509, 91)
        Me.wav_curr_folder.Name = "wav_curr_folder"
        Me.wav_curr_folder.Size = New System.Drawing.Size(44, 17)
        Me.wav_curr_folder.TabIndex = 45
        Me.wav_curr_folder.Text = "folder"
        '
        'wav_cancel
        '
        Me.wav_cancel.Enabled = False
        Me.wav_cancel.Location = New System.Drawing.Point(901, 15)
        Me.wav_cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_cancel.Name = "wav_cancel"
        Me.wav_cancel.Size = New System.Drawing.Size(76, 24)
        Me.wav_cancel.TabIndex = 5
        Me.wav_cancel.Text = "Cancel"
        Me.wav_cancel.UseVisualStyleBackColor = True
        '
        'wav_GroupBox
        '
        Me.wav_GroupBox.Controls.Add(Me.wav_set_thru_errors)
        Me.wav_GroupBox.Controls.Add(Me.wav_auto_off)
        Me.wav_GroupBox.Controls.Add(Me.wav_output_folder)
        Me.wav_GroupBox.Controls.Add(Me.wav_get_output_folder)
        Me.wav_GroupBox.Controls.Add(Me.wav_set_spec)
        Me.wav_GroupBox.Controls.Add(Me.wav_show_get_folders_tab)
        Me.wav_GroupBox.Controls.Add(Me.wav_execute_sel)
        Me.wav_GroupBox.Controls.Add(Me.wav_set_dgf)
        Me.wav_GroupBox.Controls.Add(Me.wav_clear_after)
        Me.wav_GroupBox.Controls.Add(Me.wav_execute)
        Me.wav_GroupBox.Controls.Add(Me.wav_get_folder)
        Me.wav_GroupBox.Controls.Add(Me.wav_get_subfolders)
        Me.wav_GroupBox.Controls.Add(Me.wav_clear_sel)
        Me.wav_GroupBox.Controls.Add(Me.wav_clear_all)
        Me.wav_GroupBox.Location = New System.Drawing.Point(4, 8)
        Me.wav_GroupBox.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.wav_GroupBox.Name = "wav_GroupBox"
        Me.wav_GroupBox.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.wav_GroupBox.Size = New System.Drawing.Size(886, 84)
        Me.wav_GroupBox.TabIndex = 43
        Me.wav_GroupBox.TabStop = False
        '
        'wav_set_thru_errors
        '
        Me.wav_set_thru_errors.AutoSize = True
        Me.wav_set_thru_errors.Location = New System.Drawing.Point(492, 40)
        Me.wav_set_thru_errors.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_set_thru_errors.Name = "wav_set_thru_errors"
        Me.wav_set_thru_errors.Size = New System.Drawing.Size(94, 21)
        Me.wav_set_thru_errors.TabIndex = 11
        Me.wav_set_thru_errors.Text = "thru errors"
        Me.wav_set_thru_errors.UseVisualStyleBackColor = True
        '
        'wav_auto_off
        '
        Me.wav_auto_off.AutoSize = True
        Me.wav_auto_off.Location = New System.Drawing.Point(584, 40)
        Me.wav_auto_off.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_auto_off.Name = "wav_auto_off"
        Me.wav_auto_off.Size = New System.Drawing.Size(75, 21)
        Me.wav_auto_off.TabIndex = 12
        Me.wav_auto_off.Text = "auto off"
        Me.wav_auto_off.UseVisualStyleBackColor = True
        '
        'wav_output_folder
        '
        Me.wav_output_folder.AllowDrop = True
        Me.wav_output_folder.FormattingEnabled = True
        Me.wav_output_folder.Location = New System.Drawing.Point(460, 12)
        Me.wav_output_folder.Name = "wav_output_folder"
        Me.wav_output_folder.Size = New System.Drawing.Size(420, 24)
        Me.wav_output_folder.TabIndex = 4
        '
        'wav_get_output_folder
        '
        Me.wav_get_output_folder.Location = New System.Drawing.Point(392, 12)
        Me.wav_get_output_folder.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_get_output_folder.Name = "wav_get_output_folder"
        Me.wav_get_output_folder.Size = New System.Drawing.Size(68, 24)
        Me.wav_get_output_folder.TabIndex = 3
        Me.wav_get_output_folder.Text = "Wav To"
        Me.wav_get_output_folder.UseVisualStyleBackColor = True
        '
        'wav_set_spec
        '
        Me.wav_set_spec.AutoSize = True
        Me.wav_set_spec.Location = New System.Drawing.Point(388, 40)
        Me.wav_set_spec.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_set_spec.Name = "wav_set_spec"
        Me.wav_set_spec.Size = New System.Drawing.Size(57, 21)
        Me.wav_set_spec.TabIndex = 9
        Me.wav_set_spec.Text = "spec"
        Me.wav_set_spec.UseVisualStyleBackColor = True
        '
        'wav_show_get_folders_tab
        '
        Me.wav_show_get_folders_tab.Location = New System.Drawing.Point(732, 56)
        Me.wav_show_get_folders_tab.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_show_get_folders_tab.Name = "wav_show_get_folders_tab"
        Me.wav_show_get_folders_tab.Size = New System.Drawing.Size(148, 24)
        Me.wav_show_get_folders_tab.TabIndex = 14
        Me.wav_show_get_folders_tab.Text = "Show pick folder tab"
        Me.wav_show_get_folders_tab.UseVisualStyleBackColor = True
        '
        'wav_execute_sel
        '
        Me.wav_execute_sel.Location = New System.Drawing.Point(264, 48)
        Me.wav_execute_sel.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_execute_sel.Name = "wav_execute_sel"
        Me.wav_execute_sel.Size = New System.Drawing.Size(120, 28)
        Me.wav_execute_sel.TabIndex = 8
        Me.wav_execute_sel.Text = "Make Wavs Sel"
        Me.wav_execute_sel.UseVisualStyleBackColor = True
        '
        'wav_set_dgf
        '
        Me.wav_set_dgf.AutoSize = True
        Me.wav_set_dgf.Location = New System.Drawing.Point(444, 40)
        Me.wav_set_dgf.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_set_dgf.Name = "wav_set_dgf"
        Me.wav_set_dgf.Size = New System.Drawing.Size(47, 21)
        Me.wav_set_dgf.TabIndex = 10
        Me.wav_set_dgf.Text = "dgf"
        Me.wav_set_dgf.UseVisualStyleBackColor = True
        '
        'wav_clear_after
        '
        Me.wav_clear_after.AutoSize = True
        Me.wav_clear_after.Location = New System.Drawing.Point(388, 60)
        Me.wav_clear_after.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_clear_after.Name = "wav_clear_after"
        Me.wav_clear_after.Size = New System.Drawing.Size(98, 21)
        Me.wav_clear_after.TabIndex = 13
        Me.wav_clear_after.Text = "Reset After"
        Me.wav_clear_after.UseVisualStyleBackColor = True
        '
        'wav_execute
        '
        Me.wav_execute.Location = New System.Drawing.Point(264, 12)
        Me.wav_execute.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_execute.Name = "wav_execute"
        Me.wav_execute.Size = New System.Drawing.Size(120, 28)
        Me.wav_execute.TabIndex = 2
        Me.wav_execute.Text = "Make Wavs"
        Me.wav_execute.UseVisualStyleBackColor = True
        '
        'wav_get_folder
        '
        Me.wav_get_folder.Location = New System.Drawing.Point(136, 12)
        Me.wav_get_folder.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_get_folder.Name = "wav_get_folder"
        Me.wav_get_folder.Size = New System.Drawing.Size(120, 28)
        Me.wav_get_folder.TabIndex = 1
        Me.wav_get_folder.Text = "Get Folder"
        Me.wav_get_folder.UseVisualStyleBackColor = True
        '
        'wav_get_subfolders
        '
        Me.wav_get_subfolders.Location = New System.Drawing.Point(136, 48)
        Me.wav_get_subfolders.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_get_subfolders.Name = "wav_get_subfolders"
        Me.wav_get_subfolders.Size = New System.Drawing.Size(120, 28)
        Me.wav_get_subfolders.TabIndex = 7
        Me.wav_get_subfolders.Text = "Get SubFolders"
        Me.wav_get_subfolders.UseVisualStyleBackColor = True
        '
        'wav_clear_sel
        '
        Me.wav_clear_sel.Location = New System.Drawing.Point(8, 48)
        Me.wav_clear_sel.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_clear_sel.Name = "wav_clear_sel"
        Me.wav_clear_sel.Size = New System.Drawing.Size(120, 28)
        Me.wav_clear_sel.TabIndex = 6
        Me.wav_clear_sel.Text = "Clear Selected"
        Me.wav_clear_sel.UseVisualStyleBackColor = True
        '
        'wav_clear_all
        '
        Me.wav_clear_all.Location = New System.Drawing.Point(8, 12)
        Me.wav_clear_all.Margin = New System.Windows.Forms.Padding(4)
        Me.wav_clear_all.Name = "wav_clear_all"
        Me.wav_clear_all.Size = New System.Drawing.Size(120, 28)
        Me.wav_clear_all.TabIndex = 0
        Me.wav_clear_all.Text = "Clear All"
        Me.wav_clear_all.UseVisualStyleBackColor = True
        '
        'MainTab
        '
        Me.MainTab.Controls.Add(Me.wav_tab)
        Me.MainTab.Controls.Add(Me.test_tab)
        Me.MainTab.Controls.Add(Me.generate_tab)
        Me.MainTab.Controls.Add(Me.defaults_tab)
        Me.MainTab.Controls.Add(Me.setup_tab)
        Me.MainTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTab.Location = New System.Drawing.Point(0, 0)
        Me.MainTab.Margin = New System.Windows.Forms.Padding(4)
        Me.MainTab.Name = "MainTab"
        Me.MainTab.SelectedIndex = 0
        Me.MainTab.Size = New System.Drawing.Size(1002, 351)
        Me.MainTab.TabIndex = 6
        '
        'test_timer_dgv
        '
        Me.test_timer_dgv.Interval = 1
        '
        'gen_timer_dgv
        '
        Me.gen_timer_dgv.Interval = 1
        '
        'wav_timer_dgv
        '
        Me.wav_timer_dgv.Interval = 1
        '
        'wav_dgf_timer
        '
        Me.wav_dgf_timer.Interval = 10000
        '
        'ShnFlacWavForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 351)
        Me.Controls.Add(Me.MainTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ShnFlacWavForm"
        Me.Text = file_root
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.setup_tab.ResumeLayout(False)
        Me.setup_tab.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.defaults_tab.ResumeLayout(False)
        Me.defaults_tab.PerformLayout()
        Me.generate_tab.ResumeLayout(False)
        Me.generate_tab.PerformLayout()
        CType(Me.gen_DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_gen.ResumeLayout(False)
        Me.gen_GroupBox.ResumeLayout(False)
        Me.gen_GroupBox.PerformLayout()
        Me.ContextMenuStrip_test.ResumeLayout(False)
        Me.test_tab.ResumeLayout(False)
        Me.test_tab.PerformLayout()
        CType(Me.test_DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.test_GroupBox.ResumeLayout(False)
        Me.test_GroupBox.PerformLayout()
        Me.wav_tab.ResumeLayout(False)
        Me.wav_tab.PerformLayout()
        CType(Me.wav_DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_wav.ResumeLayout(False)
        Me.wav_GroupBox.ResumeLayout(False)
        Me.wav_GroupBox.PerformLayout()
        Me.MainTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
