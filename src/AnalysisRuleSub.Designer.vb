Partial Friend Class AnalysisRule
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        ReDim tmpRefiStr(20)

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents OutputTable1b As System.Windows.Forms.CheckBox
    Public WithEvents OutputTable2b As System.Windows.Forms.CheckBox
    Public WithEvents dbRankField As System.Windows.Forms.ComboBox
    Public WithEvents dbRankField2 As System.Windows.Forms.ComboBox
    Public WithEvents chkUseSelectField As System.Windows.Forms.CheckBox
    Public WithEvents dbSelectField As System.Windows.Forms.ComboBox
    Public WithEvents OutputTable2 As System.Windows.Forms.CheckBox
    Public WithEvents OutputTable1 As System.Windows.Forms.CheckBox
    Public WithEvents dbRFMField2 As System.Windows.Forms.ComboBox
    Public WithEvents dbRFMDateField As System.Windows.Forms.ComboBox
    Public WithEvents dbRFMLinkField As System.Windows.Forms.ComboBox
    Public WithEvents dbRFMTableName As System.Windows.Forms.ComboBox
    Public WithEvents dbSubTableName As System.Windows.Forms.ComboBox
    Public WithEvents dbDateField As System.Windows.Forms.ComboBox
    Public WithEvents dbMoneyField As System.Windows.Forms.ComboBox
    Public WithEvents dbSubLinkField As System.Windows.Forms.ComboBox
    Public WithEvents dbMainTableName As System.Windows.Forms.ComboBox
    Public WithEvents dbMainLinkField As System.Windows.Forms.ComboBox
    Public WithEvents dbRFMField As System.Windows.Forms.ComboBox
    Public WithEvents dbFileType As System.Windows.Forms.TextBox
    Public WithEvents DatabaseType As System.Windows.Forms.ComboBox
    Public WithEvents dbFileName As System.Windows.Forms.TextBox
    Public WithEvents ReferButton As System.Windows.Forms.Button
    Public WithEvents dbFilePasswd As System.Windows.Forms.TextBox
    Public WithEvents dbDatabaseName As System.Windows.Forms.TextBox
    Public WithEvents dbUserID As System.Windows.Forms.TextBox
    Public WithEvents MCount1 As System.Windows.Forms.Label
    Public WithEvents MCount2 As System.Windows.Forms.Label
    Public WithEvents MCount3 As System.Windows.Forms.Label
    Public WithEvents MCount4 As System.Windows.Forms.Label
    Public WithEvents MCount5 As System.Windows.Forms.Label
    Public WithEvents FCount1 As System.Windows.Forms.Label
    Public WithEvents FCount2 As System.Windows.Forms.Label
    Public WithEvents FCount3 As System.Windows.Forms.Label
    Public WithEvents FCount4 As System.Windows.Forms.Label
    Public WithEvents FCount5 As System.Windows.Forms.Label
    Public WithEvents RCount5 As System.Windows.Forms.Label
    Public WithEvents RCount4 As System.Windows.Forms.Label
    Public WithEvents RCount3 As System.Windows.Forms.Label
    Public WithEvents RCount2 As System.Windows.Forms.Label
    Public WithEvents RCount1 As System.Windows.Forms.Label
    Public WithEvents Recency_Label As System.Windows.Forms.Label
    Public WithEvents Frequency_Label As System.Windows.Forms.Label
    Public WithEvents Monetary_Label As System.Windows.Forms.Label
    Public WithEvents RLabel0 As System.Windows.Forms.Label
    Public WithEvents RLabel1 As System.Windows.Forms.Label
    Public WithEvents RLabel2 As System.Windows.Forms.Label
    Public WithEvents RLabel3 As System.Windows.Forms.Label
    Public WithEvents RLabel4 As System.Windows.Forms.Label
    Public WithEvents _UnitLabel_0 As System.Windows.Forms.Label
    Public WithEvents FLabel0 As System.Windows.Forms.Label
    Public WithEvents FLabel1 As System.Windows.Forms.Label
    Public WithEvents FLabel2 As System.Windows.Forms.Label
    Public WithEvents FLabel3 As System.Windows.Forms.Label
    Public WithEvents FLabel4 As System.Windows.Forms.Label
    Public WithEvents _UnitLabel_9 As System.Windows.Forms.Label
    Public WithEvents MLabel0 As System.Windows.Forms.Label
    Public WithEvents MLabel1 As System.Windows.Forms.Label
    Public WithEvents MLabel2 As System.Windows.Forms.Label
#End Region 
End Class
