' Declares the fields for one part of a designer-generated partial Windows Forms form. The fields
' cover a tool strip with a combo box, buttons, separators and menu items, plus a data grid, a
' background worker, a tooltip, a save dialog and a mutex. Option Strict Off lets this whole file
' use late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Timers
Imports System.Threading

'----------------- [Form変数] -----------------
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region "■ デザイナで生成されたコード ■"
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared Public rather than Friend, so code outside the assembly that holds a form reference
    ''' can reach this tooltip and the save dialog below.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Because these fields are WithEvents, handlers bound with Handles clauses follow the field
    ''' when it is reassigned.
    ''' </summary>
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents SelectRule As ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents DataGridView1 As DataGridView
    ''' <summary>
    ''' DoWork runs on a worker thread, so only ProgressChanged and RunWorkerCompleted handlers
    ''' should touch DataGridView1 or other controls.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As BackgroundWorker
    Friend WithEvents mnuDecile As ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents mnuRepeatCustomer As ToolStripMenuItem
    Friend WithEvents mnuSleepCustomer As ToolStripMenuItem
    Friend WithEvents mnuPurchase As ToolStripMenuItem
    Friend WithEvents mnuSupport As ToolStripMenuItem
    Friend WithEvents mnuRegClear As ToolStripMenuItem
    Friend WithEvents mnuTargetAllClear As ToolStripMenuItem
#End Region

    '----------------- [処理変数] -----------------
    '処理スレッドが使用するグローバル変数
    '排他制御用のMutexオブジェクト
    Dim objMutex As System.Threading.Mutex

End Class
