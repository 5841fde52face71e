Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents btnToggle As System.Windows.Forms.Button
    Friend WithEvents chkRelay As System.Windows.Forms.CheckBox
    Public WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents lblStat As System.Windows.Forms.Label
    Friend WithEvents tmr_alert As System.Windows.Forms.Timer
    Friend WithEvents tmr_temp As System.Windows.Forms.Timer
    Friend WithEvents chkSim As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rdoNight As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDay As System.Windows.Forms.RadioButton
    Friend WithEvents TabPageEX3 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkSMEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents cmbSMSky As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSMState As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents cmbSMRain As System.Windows.Forms.ComboBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents chkSMRelay As System.Windows.Forms.CheckBox
    Friend WithEvents btnSMSave As System.Windows.Forms.Button
    Friend WithEvents txtRainVer As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Public WithEvents lblRainVal As System.Windows.Forms.Label
    Friend WithEvents chkRegion As System.Windows.Forms.CheckBox

End Class
