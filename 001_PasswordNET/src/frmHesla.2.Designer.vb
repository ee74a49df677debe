Partial Class frmHesla
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnsMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents SouborToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmZaznam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEditovatZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNovyZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmVymazatZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZobrazeníToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmStavovyRadek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsNabidka As System.Windows.Forms.StatusStrip
    Friend WithEvents cmsZaznamy As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmZaznamyEditovatZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmZaznamyNovyZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmZaznamyVymazatZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmZobrazitPlujiciOkno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNastrojovaLista As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOtevrit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNovy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmUlozit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmUlozitJako As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTisk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmZmenitHeslo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmVzhledStranky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmKonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStav As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents prbPrubeh As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents NápovědaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOProgramu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imlSmall As System.Windows.Forms.ImageList
    Friend WithEvents cmsNotifyIcon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmNotifyIconKonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNotifyIconZobrazitPlujiciOkno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents tsmNotifyIconZobrazitOknoProgramu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmZaznamyZobrazitDetaily As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmZobrazitDetaily As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents lvwZaznamy As System.Windows.Forms.ListView
    Friend WithEvents grbHodnoty As System.Windows.Forms.GroupBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUdaj2 As System.Windows.Forms.Label
    Friend WithEvents lblUdaj1 As System.Windows.Forms.Label

End Class
