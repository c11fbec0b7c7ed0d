Partial Class TopMain
    Inherits System.Windows.Forms.Form

    Public WithEvents Line15 As System.Windows.Forms.Label
    Public WithEvents ProgressText As System.Windows.Forms.Label
    Public WithEvents Line4 As System.Windows.Forms.Label
    Public WithEvents Line3 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents _MLabel_9 As System.Windows.Forms.Label
    Public WithEvents FLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents MLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents RLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Title_Label As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents btn As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents rank As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAnalysisStart As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuStop As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAnalysis As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTargetView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTargetExport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTargetSelect As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTargetChart As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetRule As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetUp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRegUser As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRegKey As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReg As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpTopic As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNewsbit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVersion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
