' Puts the main form back into a ready state by clearing the progress bar and text, then
' re-enabling a fixed set of toolbar buttons and menus.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Class TopMain
    Inherits System.Windows.Forms.Form

    Private Sub ObjectEnabledTrue()
        ProgressBar1.Value = 0

        ' Buttons 2 and 5 are not touched here, so they keep their current enabled state.
        ToolStripButton1.Enabled = True
        ToolStripButton3.Enabled = True
        ToolStripButton4.Enabled = True

        ToolStripButton6.Enabled = True
        ToolStripButton7.Enabled = True

        mnuFile.Enabled = True

        mnuView.Enabled = True

        mnuAnalysisStart.Enabled = True
        mnuSetUp.Enabled = True
        mnuReg.Enabled = True
        mnuStop.Enabled = True
        mnuDelete.Enabled = True

        ProgressText.Text = ""
    End Sub
End Class
