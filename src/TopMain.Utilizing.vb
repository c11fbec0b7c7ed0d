Option Strict Off
Option Explicit On
Imports System.Data.Common
Imports System.IO

Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region "データ活用"

    'データ活用
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' An empty SelectRule means no analysis setting is chosen, so the dialog does not open.
        If SelectRule.Text = "" Then
            MessageBox.Show("分析設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        DialogUtilizing.ShowDialog()
    End Sub

    'リピート顧客閲覧・出力
    Private Sub mnuRepeatCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepeatCustomer.Click
        ' UtilizingCustomerEnabled shows its own error message when it fails, so nothing more is
        ' needed here.
        If UtilizingCustomerEnabled() Then RepeatCustomer()
    End Sub

    'スリープ顧客閲覧・出力
    Private Sub mnuSleepCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSleepCustomer.Click
        If UtilizingCustomerEnabled() Then SleepCustomer()
    End Sub

    '月別・曜日別購買金額
    Private Sub mnuPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurchase.Click
        If SelectRule.Text = "" Then
            MessageBox.Show("分析設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Unlike the repeat and sleep lists, this dialog needs only a chosen setting, not three
        ' analyses in the RFM table.
        DialogOutput2.ShowDialog()
    End Sub

    ''' <summary>
    ''' リピート・スリープ顧客の抽出ができるか（DialogUtilizing_Load と同じ条件：RFM分析が有効、
    ''' RFMテーブルに出力、3回以上の分析）。できないときはメッセージを出す。
    ''' </summary>
    Private Function UtilizingCustomerEnabled() As Boolean
        If SelectRule.Text = "" Then
            MessageBox.Show("分析設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' Or does not short-circuit, so RFMAnalysisCount runs on every call, even when an earlier
        ' condition already fails. This refreshes intAnalysisCount and RecentAnalysisDate each
        ' time.
        If StateRFM = 0 Or OutputFlag = 1 Or RFMAnalysisCount() < 3 Then
            MessageBox.Show("RFMテーブルに出力された3回以上の分析データが必要です。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 選択中の分析設定がRFMテーブルに保存した分析の回数（分析日の数）。intAnalysisCount と
    ''' RecentAnalysisDate（直近の分析日）もセットする。テーブルが読めないときは0。
    ''' </summary>
    Public Function RFMAnalysisCount() As Integer
        ' Reset first so that a failed query leaves a count of 0 and a date earlier than any real
        ' analysis date. CDate of a time alone falls on the first day of year 1.
        intAnalysisCount = 0
        RecentAnalysisDate = CDate("0:00:00")
        Try
            ' GROUP BY on the date column gives one row per analysis date. For example, 56
            ' customers on each of two dates give a count of 2.
            For Each row As DataRow In UtilizingQuery("SELECT " & RFMDateField & " FROM " & UtilizingTableName(RFMTableName) _
                    & " WHERE " & RFMSettingIDField & "=? GROUP BY " & RFMDateField, Cid).Rows
                intAnalysisCount = intAnalysisCount + 1
                If CDate(row(0)) > RecentAnalysisDate Then RecentAnalysisDate = CDate(row(0))
            Next
        Catch ex As Exception
            ' Any failure, such as a missing RFM table, gives 0. UtilizingCustomerEnabled then
            ' refuses with its message.
            intAnalysisCount = 0
        End Try
        Return intAnalysisCount
    End Function

    'リピート顧客閲覧・出力
    Public Sub RepeatCustomer()
        UtilizingCustomer(True)
    End Sub

    'スリープ顧客閲覧・出力
    Public Sub SleepCustomer()
        UtilizingCustomer(False)
    End Sub

    ''' <summary>
    ''' DialogRFM で選んだ基準分析日のRFM値と直近の分析のRFM値を比べ、リピート顧客（blnRepeat）
    ''' またはスリープ顧客の顧客マスターの行を DataGridView1 に表示するか（OutputMode 0）、
    ''' CSVファイルに出力する（OutputMode 1）。どちらも基準分析日を含めてそれまでに3回以上の購買が
    ''' ある顧客が対象。DialogRFM のキャンセルでは何もしない。
    ''' </summary>
    Private Sub UtilizingCustomer(ByVal blnRepeat As Boolean)
        ' Stays empty when the result goes to the grid (OutputMode 0).
        Dim CsvFile As String = ""
        Dim strID As String
        Dim intCode As Integer
        Dim BaseCode As New Dictionary(Of String, Integer)      ' 基準分析日のRFM値
        Dim LastCode As New Dictionary(Of String, Integer)      ' 直近の分析のRFM値
        Dim MaxR As New Dictionary(Of String, Integer)          ' 基準分析日以降のRの最大値
        Dim PurchaseCount As New Dictionary(Of String, Integer) ' 基準分析日を含めてそれまでの購買回数
        ' IDs are kept as strings so they can match CStr of the master's link field later.
        Dim Target As New HashSet(Of String)

        '基準分析日と閲覧・出力の選択（キャンセルでは 0:00:00 のまま）
        dtmOutputDate = CDate("0:00:00")
        DialogRFM.ShowDialog()
        ' Cancel in DialogRFM leaves the sentinel date, and this test catches it.
        If dtmOutputDate = CDate("0:00:00") Then Exit Sub

        If OutputMode = 1 Then
            Dim SaveFileDialog1 As New SaveFileDialog()
            SaveFileDialog1.Title = "CSV形式エクスポートファイルの保存"
            ' The default file name is the setting name, today as yyyyMMdd, and the kind of
            ' customer.
            SaveFileDialog1.FileName = SelectRule.Text & Now.ToString("yyyyMMdd") & IIf(blnRepeat, "リピート顧客", "スリープ顧客") & ".csv"
            SaveFileDialog1.Filter = "テキスト ファイル|*.txt;*.csv|すべてのファイル|*.*"
            ' FilterIndex is 1-based, so 2 preselects "すべてのファイル".
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True
            ' Returning here skips everything else, so cancelling the save dialog leaves the grid
            ' unchanged.
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            CsvFile = SaveFileDialog1.FileName
            SaveFileDialog1.Dispose()
        End If

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        '直近の分析日（RecentAnalysisDate）
        RFMAnalysisCount()

        '基準分析日以降の分析のRFM値
        For Each row As DataRow In UtilizingQuery("SELECT " & RFMLinkField & ", " & RFMDateField & ", " & RFMField2 & " FROM " & UtilizingTableName(RFMTableName) _
                & " WHERE " & RFMSettingIDField & "=? AND " & RFMDateField & ">=?", Cid, dtmOutputDate).Rows
            ' An RFM code has three digits, R then F then M. For example, 534 gives R = 534 \ 100
            ' = 5, F = 3 and M = 4.
            strID = CStr(row(0))
            intCode = CInt(row(2))
            ' When the base date is itself the latest analysis, both of these lines store the same
            ' row.
            If CDate(row(1)) = dtmOutputDate Then BaseCode(strID) = intCode
            If CDate(row(1)) = RecentAnalysisDate Then LastCode(strID) = intCode
            ' MaxR covers every analysis from the base date on, the base date and the latest one
            ' included.
            If Not MaxR.ContainsKey(strID) OrElse MaxR(strID) < intCode \ 100 Then MaxR(strID) = intCode \ 100
        Next

        '基準分析日を含めてそれまでの購買回数
        For Each row As DataRow In UtilizingQuery("SELECT " & SubLinkField & ", COUNT(*) FROM " & UtilizingTableName(SubTableName) _
                & " WHERE " & DateField & "<? GROUP BY " & SubLinkField, dtmOutputDate.AddDays(1)).Rows
            ' The query uses "< base date + 1 day" so that purchases on the base date count even
            ' when DateField holds a time of day.
            PurchaseCount(CStr(row(0))) = CInt(row(1))
        Next

        ' A customer is considered only with a code on both the base date and the latest date, and
        ' at least three purchases up to the base date.
        For Each strID In BaseCode.Keys
            If LastCode.ContainsKey(strID) AndAlso PurchaseCount.ContainsKey(strID) AndAlso PurchaseCount(strID) >= 3 Then
                If blnRepeat AndAlso IsRepeatCustomer(BaseCode(strID), LastCode(strID)) Then Target.Add(strID)
                If Not blnRepeat AndAlso IsSleepCustomer(BaseCode(strID), LastCode(strID), MaxR(strID)) Then Target.Add(strID)
            End If
        Next

        '該当する顧客の顧客マスターの行
        If dtSetResult.Tables.Contains("Result") Then dtSetResult.Tables.Remove("Result")
        ' The whole master table is read, ordered by the link field, and then filtered in memory
        ' down to Target.
        Dim tbResult As DataTable = UtilizingQuery("SELECT * FROM " & UtilizingTableName(MainTableName) & " ORDER BY " & MainLinkField)
        tbResult.TableName = "Result"
        ' Select() returns an array copy, so rows can be removed from tbResult while the loop
        ' runs.
        For Each row As DataRow In tbResult.Select()
            If Not Target.Contains(CStr(row(MainLinkField))) Then tbResult.Rows.Remove(row)
        Next
        dtSetResult.Tables.Add(tbResult)

        If OutputMode = 1 Then
            ' File.Delete does nothing when the file does not exist. ExportCSV then writes the
            ' file again.
            File.Delete(CsvFile)
            'CSV出力
            ExportCSV(dtSetResult, "Result", CsvFile)
            Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show("エクスポートが終了しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The dataset's old "Result" table was removed before the new one was added, so the
            ' grid shows only this run.
            DataGridView1.DataSource = dtSetResult.Tables("Result")
            SelectRecordCount.Text = "表示件数：" & dtSetResult.Tables("Result").Rows.Count & "件"
            Windows.Forms.Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' リピート顧客：基準分析日に比べて直近の分析のFとMがアップしていて、直近のRが4以上。
    ''' </summary>
    Private Shared Function IsRepeatCustomer(ByVal BaseCode As Integer, ByVal LastCode As Integer) As Boolean
        ' \ binds tighter than Mod, so LastCode \ 10 Mod 10 is the F digit. For example, base 324
        ' and last 435 give F 3 > 2, M 5 > 4 and R 4 >= 4, so this returns True.
        Return LastCode \ 10 Mod 10 > BaseCode \ 10 Mod 10 And LastCode Mod 10 > BaseCode Mod 10 And LastCode \ 100 >= 4
    End Function

    ''' <summary>
    ''' スリープ顧客：基準分析日以降Rが4以上のことが一度でもあり、直近の分析のFが3以下で、
    ''' FとMが基準分析日から変わっていない。
    ''' </summary>
    Private Shared Function IsSleepCustomer(ByVal BaseCode As Integer, ByVal LastCode As Integer, ByVal MaxR As Integer) As Boolean
        ' Mod 100 compares F and M together. For example, base 523, last 223 and MaxR 5 give 5 >=
        ' 4, F 2 <= 3 and 23 = 23, so this returns True.
        Return MaxR >= 4 And LastCode \ 10 Mod 10 <= 3 And LastCode Mod 100 = BaseCode Mod 100
    End Function

    ''' <summary>
    ''' テーブル名を FileType の書き方で（Access・SQL Server は [ ] で囲む）。
    ''' </summary>
    Friend Shared Function UtilizingTableName(ByVal strName As String) As String
        ' Trim removes surrounding spaces stored with the name, and these four FileType codes then
        ' get brackets: "分析結果 " becomes "[分析結果]".
        Select Case FileType
            Case "0", "1", "20", "21"
                Return "[" & Trim(strName) & "]"
            Case Else
                Return Trim(strName)
        End Select
    End Function

    ''' <summary>
    ''' 分析対象データベースに SELECT を実行して結果を返す。値は ? のパラメータで順に渡す。
    ''' "40" は ODBC、それ以外は OLE DB。
    ''' </summary>
    Friend Shared Function UtilizingQuery(ByVal strSQL As String, ByVal ParamArray Values() As Object) As DataTable
        Dim Connection As DbConnection
        Dim DataAdapter As DbDataAdapter
        Dim tb As New DataTable

        ' The ODBC and OLE DB classes both derive from DbConnection and DbDataAdapter, so the rest
        ' of the method is shared.
        If FileType = "40" Then
            Connection = New System.Data.Odbc.OdbcConnection(setConnectionString())
            DataAdapter = New System.Data.Odbc.OdbcDataAdapter(strSQL, CType(Connection, System.Data.Odbc.OdbcConnection))
        Else
            Connection = New System.Data.OleDb.OleDbConnection(setConnectionString())
            DataAdapter = New System.Data.OleDb.OleDbDataAdapter(strSQL, CType(Connection, System.Data.OleDb.OleDbConnection))
        End If

        ' Parameters are unnamed and bound by position, so Values must follow the order of the ?
        ' marks in strSQL.
        For Each Value As Object In Values
            Dim Parameter As DbParameter = DataAdapter.SelectCommand.CreateParameter()
            Parameter.Value = Value
            DataAdapter.SelectCommand.Parameters.Add(Parameter)
        Next

        Try
            ' Fill opens the closed connection itself. Errors are not caught here:
            ' RFMAnalysisCount catches them, but UtilizingCustomer does not.
            DataAdapter.Fill(tb)
        Finally
            Connection.Close()
        End Try
        Return tb
    End Function

#End Region

End Class
