Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents rbExtVariFlash As System.Windows.Forms.RadioButton
    Friend WithEvents rbExtRandomFlash As System.Windows.Forms.RadioButton
    Friend WithEvents rbExtASRFlash As System.Windows.Forms.RadioButton
    Friend WithEvents cbExtActivateFlash As System.Windows.Forms.CheckBox
    Friend WithEvents cbExtAltFlashing As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pnlHelp As System.Windows.Forms.Panel
    Friend WithEvents gbButtonPanel As System.Windows.Forms.GroupBox
    Friend WithEvents gbButtonControl As System.Windows.Forms.Panel
    Friend WithEvents txtConnection As System.Windows.Forms.TextBox
    Friend WithEvents btnFSLogo As Ctl3d.Ctl3dPushButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PagSetupMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cbFSMLightbar As System.Windows.Forms.CheckBox
    Friend WithEvents cbRSMILSUpper As System.Windows.Forms.CheckBox
    Friend WithEvents cbRSMILSLower As System.Windows.Forms.CheckBox
    Friend WithEvents cbRSMDiscrete As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpectraLUXSMR As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpectraLUXSMF As System.Windows.Forms.CheckBox
    Friend WithEvents gbSMTypes As System.Windows.Forms.GroupBox
    Friend WithEvents cbRSMDiscret6HD As System.Windows.Forms.CheckBox
    Friend WithEvents cbRSMDiscret8HD As System.Windows.Forms.CheckBox
    Friend WithEvents cbRSMLightbar As System.Windows.Forms.CheckBox
    Friend WithEvents cbSplitLeft As System.Windows.Forms.CheckBox
    Friend WithEvents cbSplitRight As System.Windows.Forms.CheckBox
    Friend WithEvents gbSigStep As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents cbSigStep3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbSigStep1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbSigStep2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbSigStep4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gbLRCO As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TestControlHeadConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEndTesting As Ctl3d.Ctl3dPushButton
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents cmdClose As Ctl3d.Ctl3dPushButton
    Friend WithEvents cmdMinimize As Ctl3d.Ctl3dPushButton
    Friend WithEvents rbExclusive As System.Windows.Forms.RadioButton
    Friend WithEvents cbHornRingTransfer As System.Windows.Forms.CheckBox
    Friend WithEvents cbRadio As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents cbPowerUp As System.Windows.Forms.CheckBox

End Class
