' Declares the form's designer-created tab control, tab pages, tooltip and start-date text box,
' plus private working fields that hold form-level state shared across its methods.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class AnalysisRule
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handlers in this class attach to the tab control's and pages' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents StartDate As System.Windows.Forms.TextBox
#End Region 
    '변수선언...............................
    Dim tmpRefIDNo As String
    Dim tmpRefSendCheck As String
    Dim tmpRefName As String
    Dim tmpRefEmail As String
    Dim tmpRefCompany As String
    Dim tmpRefDepartment As String
    Dim tmpRefTitle As String
    Dim tmpRefExclude As String
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until a ReDim or an assignment gives it
    ''' elements.
    ''' </summary>
    Dim tmpRefiStr() As String
    Dim rtn As Short
    ''' <summary>
    ''' Byte holds only 0 to 255, so a count kept here overflows past 255.
    ''' </summary>
    Dim NotAddData As Byte
    Dim NotDataCnt As Byte
    Dim ChkSame As Boolean
    '分析ルール名が同じデータがある場合は、修正にする　0:未

    'OKボタン、クリアボタンが押されたことを判断  0:もう他のボタンは一度も押されてない
    Dim UnloadFlag As Short '0:初期状態一度も押されてない、0以外：チェック時？？
    Dim DelFlag As Short
    Dim RuleNameCheckFlag As Short
    Dim strPicture As Image
    Dim dbCheckFlag As Short
    Dim intAdditemFlag As Short

    'ランクラベルの定義
    ' Rank levels array
    Public iStrs() As Label
End Class
