Namespace ZalveNo
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuAbout As ToolStripMenuItem
    Friend WithEvents tabControl1 As TabControl
    Friend WithEvents tabSearch As TabPage
    Friend WithEvents tabQueue As TabPage
    Friend WithEvents tabLog As TabPage
    Friend WithEvents TodoNum As ToolStripStatusLabel
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents OrderNowButton As ToolStripButton
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents BW1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents mContextListEmails As ContextMenuStrip
    Friend WithEvents CreateEmail As ToolStripMenuItem
    Friend WithEvents EditContact As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripSeparator
    Friend WithEvents OpenWebpage As ToolStripMenuItem
    Friend WithEvents OpenDomain As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As ToolStripSeparator
    Friend WithEvents RemoveContact As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As ToolStripSeparator
    Friend WithEvents RemoveAllWithName As ToolStripMenuItem
    Friend WithEvents RemoveAllFromDomain As ToolStripMenuItem
    Friend WithEvents RemoveAllFromWebpage As ToolStripMenuItem
    Friend WithEvents RemovebyFilter As ToolStripMenuItem
    Friend WithEvents mContextListQueue As ContextMenuStrip
    Friend WithEvents CopyURLtoClipboard As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents SaveListtoFile As ToolStripMenuItem
    Friend WithEvents RemoveAll As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripSeparator
    Friend WithEvents SearchbyList As ToolStripMenuItem
    Friend WithEvents MenuID0 As ToolStripMenuItem
    Friend WithEvents MenuID1 As ToolStripMenuItem
    Friend WithEvents StopTimer As Timer
    Friend WithEvents StartupTimer As Timer
    Friend WithEvents Label2 As Label
    Friend WithEvents ImageListDomains As ImageList
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents tmrMinute As Timer
    Friend WithEvents ProcessingTimeLabel As ToolStripStatusLabel
    Friend WithEvents EngerRegistrationKeyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SplitQueue As SplitContainer
    Friend WithEvents SplitLog As SplitContainer
    Friend WithEvents PanelChart As TableLayoutPanel
    Friend WithEvents ChartUrls As DataVisualization.Charting.Chart
    Friend WithEvents ChartEmailsUrlsThreads As DataVisualization.Charting.Chart
    Friend WithEvents ChartEmails As DataVisualization.Charting.Chart
    Friend WithEvents Button1 As Button
    Friend WithEvents UpgradeLicenseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuID2 As ToolStripMenuItem
End Class
End Namespace
