Partial Class ShnFlacWavForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents gen_set_st5 As System.Windows.Forms.CheckBox
    Friend WithEvents gen_dgv_sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gen_dgv_from As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gen_dgv_flac_cnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gen_dgv_ffp_cnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gen_dgv_st5_cnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gen_dgv_md5_cnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gen_dgv_spec_cnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gen_dgv_msg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents wav_timer_dgv As System.Windows.Forms.Timer
    Friend WithEvents wav_set_thru_errors As System.Windows.Forms.CheckBox
    Friend WithEvents CopySelectedTestGridRowsToWavGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopySelectedTestGridRowsToGenGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_gen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents gen_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gen_SetAllSelColumnSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gen_SetAllSelColumnUnSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gen_GenCurrentRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gen_CopySelectedGenGridRowstoWavGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gen_CopySelectedGenGridRowstoTestGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gen_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_wav As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents wav_OpenfoldernameofcurrentrowinwindowsexplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wav_OpenfoldernameofcurrentrowtofolderinwindowsexplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wav_SetAllSelColumnSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wav_SetAllSelColumnUnSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wav_wavCurrentRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wav_CopySelectedwavGridRowstoGenGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wav_CopySelectedwavGridRowstoTestGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wav_dgf_timer As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dgf_max As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents setup_gen_set_st5 As System.Windows.Forms.CheckBox
    Friend WithEvents setup_gen_set_spec As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents gen_flac_level As System.Windows.Forms.TextBox
    Friend WithEvents setup_gen_set_md5 As System.Windows.Forms.CheckBox
    Friend WithEvents setup_gen_set_ffp As System.Windows.Forms.CheckBox
    Friend WithEvents setup_gen_set_flac As System.Windows.Forms.CheckBox
    Friend WithEvents wav_SetAllSpecColumnToAboveSpecValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wav_SetAllDgfColumnToAboveDgfValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
