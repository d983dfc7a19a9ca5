Namespace ZalveNo
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents TimerTOQ As System.Windows.Forms.Timer
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EmailsNum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProcessedNum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MainToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents EmailExtractor As System.Windows.Forms.ToolStripButton
    Friend WithEvents StopSearchToolbar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VerifyEmails As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFolderSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuKeywordSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMailBoxSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuYelpSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFacebookSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTwitterSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCopyToClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSaveDomains As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuExcelExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRemoveDupes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRemoveAllFromThisDomain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRemoveOtherDomains As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRemoveAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFindNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuInternetSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuChooseCountry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuLang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOfficialWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTechnicalSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuBuyEE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
