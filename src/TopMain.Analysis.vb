Option Strict Off
Option Explicit On
Imports System.Data.Common

Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region "RFM分析処理"

    '''<summary>
    '''選択中の分析設定でRFM分析を行う。購買履歴を顧客ごとに集計し（最終購買日・購買回数・購買金額合計）、
    '''分析設定のチェックボタン（AnalysisRule.RecencyCheck.vb, AnalysisRule.FrequencyMonetaryCheck.vb）と同じ区分でR・F・Mを1～5に分け、
    '''RFM値（R*100+F*10+M）とランク a(R,F,M,設定番号) を出力先に書き込む。
    '''どの区分にも入らない顧客（閾値の間の隙間）は分析対象外とし、RFM値を書き込まない。
    '''</summary>
    Private Sub AnalysisProcess()
        Dim cn As DbConnection
        Dim cm, cmW1, cmW2 As DbCommand
        Dim rd As DbDataReader
        Dim prm As DbParameter
        Dim SQL As String = ""
        Dim SQLTotal As String = ""
        Dim SQLClear As String = ""
        Dim SQLWrite1 As String = ""
        Dim SQLWrite2 As String = ""
        Dim LB As String = ""
        Dim RB As String = ""
        Dim BeginDate As Date
        Dim Rows As New List(Of Object())
        Dim R, F, M As Byte
        Dim Days As Integer
        Dim k, p As Integer
        ' 実行中に設定が選び直されても、開始時の設定で最後まで処理する
        Dim No As Short = ArrangeNumber
        ' Cid, OutputFlag and the table flags are copied here because UI events handled by
        ' DoEvents below can change the shared selection during the run.
        Dim SettingID As Integer = Cid
        ' OutputFlag 1 writes the customer master only, 2 the result table only, and 3 writes
        ' both.
        Dim Output1 As Boolean = (OutputFlag = 1 Or OutputFlag = 3)
        Dim Output2 As Boolean = (OutputFlag = 2 Or OutputFlag = 3)
        ' A flag of "1" adds the rank column to the master update or to the result insert.
        Dim Rank1 As Boolean = (OutputTable1b(No) = "1")
        Dim Rank2 As Boolean = (OutputTable2b(No) = "1")

        ' 分析日は DialogAnalysis で指定する。ダイアログを開かない設定（顧客マスターのみ）は当日
        If Not Output2 Then AnalysisEndDate = Today

        ' 分析開始日がない場合は全履歴（チェックボタンと同じ 1900/01/01 から）
        If IsDate(StartDate(No)) Then
            BeginDate = CDate(StartDate(No))
        Else
            BeginDate = CDate("1900/01/01")
        End If

        ' 顧客ごとの最終購買日・購買回数・購買金額合計。チェックボタンと同じく分析開始日以降、金額0以上の履歴のみ。
        ' 分析日の翌日以降の購買は数えない（分析日時点の分析）
        Select Case FileType
            Case "0", "1"
                ' Every variant filters on two positional ? markers that are bound later in this
                ' order: the begin date (inclusive), then the day after the analysis date
                ' (exclusive).
                SQL = "SELECT [" & SubLinkField & "] AS CustomerID, MAX(CDate([" & Trim(DateField) & "])) AS DateFieldMax, COUNT(*) AS FrequencyCount, SUM([" & Trim(MoneyField) & "]) AS MonetarySum FROM [" & Trim(SubTableName) & "] WHERE [" & DateField & "] >= ? AND [" & DateField & "] < ? AND [" & MoneyField & "] >= 0 GROUP BY [" & SubLinkField & "]"
            Case "20", "21"
                SQL = "SELECT [" & SubLinkField & "] AS CustomerID, MAX(CAST([" & Trim(DateField) & "] AS datetime)) AS DateFieldMax, COUNT(*) AS FrequencyCount, SUM([" & Trim(MoneyField) & "]) AS MonetarySum FROM [" & Trim(SubTableName) & "] WHERE [" & DateField & "] >= ? AND [" & DateField & "] < ? AND [" & MoneyField & "] >= 0 GROUP BY [" & SubLinkField & "]"
            Case "30"
                SQL = "SELECT " & SubLinkField & " AS CustomerID, MAX(TO_DATE(" & Trim(DateField) & ")) AS DateFieldMax, COUNT(*) AS FrequencyCount, SUM(" & Trim(MoneyField) & ") AS MonetarySum FROM " & Trim(SubTableName) & " WHERE " & DateField & " >= ? AND " & DateField & " < ? AND " & MoneyField & " >= 0 GROUP BY " & SubLinkField
            Case "40", "41", "50", "51"
                SQL = "SELECT " & SubLinkField & " AS CustomerID, MAX(DATE(" & Trim(DateField) & ")) AS DateFieldMax, COUNT(*) AS FrequencyCount, SUM(" & Trim(MoneyField) & ") AS MonetarySum FROM " & Trim(SubTableName) & " WHERE " & DateField & " >= ? AND " & DateField & " < ? AND " & MoneyField & " >= 0 GROUP BY " & SubLinkField
        End Select

        ' フィールド名の囲み: Access・SQL Serverは[ ]、その他はそのまま（TopMain.TargetSelect.vb と同じ）
        Select Case FileType
            ' Other types leave LB and RB empty, so their names are sent bare.
            Case "0", "1", "20", "21"
                LB = "["
                RB = "]"
        End Select
        ' RFMテーブル名は件数確認（mnuAnalysisStart_Click）と同じく、Accessのみ[ ]で囲む
        Dim RFMTable As String = Trim(RFMTableName)
        If FileType = "0" Or FileType = "1" Then RFMTable = "[" & RFMTable & "]"

        ' The total counts every master row, including customers with no qualifying purchase, so
        ' the excluded count shown later covers them too.
        SQLTotal = "SELECT COUNT(*) FROM " & LB & Trim(MainTableName) & RB
        SQLClear = "UPDATE " & Trim(MainTableName) & " SET " & LB & RFMField & RB & "=0"
        SQLWrite1 = "UPDATE " & Trim(MainTableName) & " SET " & LB & RFMField & RB & "=?"
        If Rank1 Then
            SQLClear = SQLClear & ", " & LB & RankField & RB & "=0"
            SQLWrite1 = SQLWrite1 & ", " & LB & RankField & RB & "=?"
        End If
        ' Placeholders run RFM value, optional rank, then link key. The parameter loops below
        ' create exactly that many, and the key is always the last one.
        SQLWrite1 = SQLWrite1 & " WHERE " & LB & MainLinkField & RB & "=?"
        If Rank2 Then
            SQLWrite2 = "INSERT INTO " & RFMTable & " (" & RFMLinkField & ", " & RFMSettingIDField & ", " & RFMDateField & ", " & RFMField2 & ", " & RankField2 & ") VALUES (?, ?, ?, ?, ?)"
        Else
            SQLWrite2 = "INSERT INTO " & RFMTable & " (" & RFMLinkField & ", " & RFMSettingIDField & ", " & RFMDateField & ", " & RFMField2 & ") VALUES (?, ?, ?, ?)"
        End If

        ' Only type "40" uses ODBC, and every other type uses OleDb.
        If FileType = "40" Then
            cn = New System.Data.Odbc.OdbcConnection(setConnectionString)
            cm = New System.Data.Odbc.OdbcCommand
            cmW1 = New System.Data.Odbc.OdbcCommand
            cmW2 = New System.Data.Odbc.OdbcCommand
        Else
            cn = New System.Data.OleDb.OleDbConnection(setConnectionString)
            cm = New System.Data.OleDb.OleDbCommand
            cmW1 = New System.Data.OleDb.OleDbCommand
            cmW2 = New System.Data.OleDb.OleDbCommand
        End If
        cm.Connection = cn
        cmW1.Connection = cn
        cmW2.Connection = cn
        cmW1.CommandText = SQLWrite1
        For p = 1 To If(Rank1, 3, 2)
            cmW1.Parameters.Add(cmW1.CreateParameter())
        Next
        cmW2.CommandText = SQLWrite2
        For p = 1 To If(Rank2, 5, 4)
            cmW2.Parameters.Add(cmW2.CreateParameter())
        Next

        ProgressText.Text = "集計中..."
        ProgressBar1.Value = 0
        ' DoEvents lets the label and the bar repaint before the long query.
        Application.DoEvents()

        Try
            cn.Open()

            ' 全顧客数
            cm.CommandText = SQLTotal
            TotalRecordCount = cm.ExecuteScalar

            ' 顧客ごとの集計結果を読み込んでから書き込む
            cm.CommandText = SQL
            prm = cm.CreateParameter()
            prm.Value = BeginDate
            cm.Parameters.Add(prm)
            prm = cm.CreateParameter()
            ' The upper bound is midnight after the analysis day, so a purchase late on that day
            ' counts and one at midnight of the next day does not.
            prm.Value = AnalysisEndDate.Date.AddDays(1)
            cm.Parameters.Add(prm)
            rd = cm.ExecuteReader()
            While rd.Read()
                ' All groups are buffered first because the write commands reuse cn, so the reader
                ' can be closed before they run on that connection.
                Rows.Add(New Object() {rd.GetValue(0), rd.GetValue(1), rd.GetValue(2), rd.GetValue(3)})
            End While
            rd.Close()

            ' 顧客マスターの前回の値を消す（今回対象外となる顧客に古いRFM値を残さない）
            If Output1 Then
                ' SQLClear has no markers, so the two date parameters are dropped first.
                cm.Parameters.Clear()
                cm.CommandText = SQLClear
                cm.ExecuteNonQuery()
            End If

            TargetRecordCount = 0
            ' An empty result skips the loop and leaves TargetRecordCount at 0.
            For k = 0 To Rows.Count - 1
                ' 中止ボタン（ToolStripButton2・mnuStop）で StopFlag = 1
                If StopFlag = 1 Then Exit For

                ' R: 最終購買日から分析日までの日数。R5: 0～R5日、R4: R5日超～R4日、… R2: R3日超～R2日、R1: R1日以上
                Days = DateDiff(DateInterval.Day, CDate(Rows(k)(1)).Date, AnalysisEndDate.Date)
                ' Days is measured between dates without their time. Thresholds are checked from
                ' R5 downward, and values between R2 and R1 fall to 0: with R2 = 180 and R1 = 200,
                ' a gap of 190 days gives R 0.
                If Days >= 0 And Days <= lngR5 Then
                    R = 5
                ElseIf Days > lngR5 And Days <= lngR4 Then
                    R = 4
                ElseIf Days > lngR4 And Days <= lngR3 Then
                    R = 3
                ElseIf Days > lngR3 And Days <= lngR2 Then
                    R = 2
                ElseIf Days >= lngR1 Then
                    R = 1
                Else
                    R = 0
                End If

                ' F: 購買回数、M: 購買金額合計
                F = BandOf(CDec(Rows(k)(2)), lngF5, lngF4, lngF3, lngF2, lngF1)
                M = BandOf(CDec(Rows(k)(3)), lngM5, lngM4, lngM3, lngM2, lngM1)

                ' どれかが区分外の顧客は分析対象外（RFM値 111～555 のみを書き込む）
                If R > 0 And F > 0 And M > 0 Then
                    TargetRecordCount = TargetRecordCount + 1
                    If Output1 Then
                        ' The ranks form one three-digit value, so R 4, F 2 and M 5 give 425.
                        cmW1.Parameters(0).Value = R * 100 + F * 10 + M
                        ' a is indexed by the three ranks and by the setting number captured at
                        ' the start.
                        If Rank1 Then cmW1.Parameters(1).Value = CInt(a(R, F, M, No))
                        cmW1.Parameters(cmW1.Parameters.Count - 1).Value = Rows(k)(0)
                        cmW1.ExecuteNonQuery()
                    End If
                    If Output2 Then
                        cmW2.Parameters(0).Value = Rows(k)(0)
                        cmW2.Parameters(1).Value = SettingID
                        ' The date is stored without its time so that the start-time count and
                        ' DelRFMFieldValue can match it exactly.
                        cmW2.Parameters(2).Value = AnalysisEndDate.Date
                        cmW2.Parameters(3).Value = R * 100 + F * 10 + M
                        If Rank2 Then cmW2.Parameters(4).Value = CInt(a(R, F, M, No))
                        cmW2.ExecuteNonQuery()
                    End If
                End If

                ' 進捗表示。中止ボタンのクリックもここで処理される
                ProgressBar1.Value = CInt(CLng(ProgressBar1.Maximum) * (k + 1) \ Rows.Count)
                ProgressText.Text = "RFM分析中 " & (k + 1) & " / " & Rows.Count & "件"
                ' A stop click handled here sets StopFlag, which ends the loop at the next row.
                ' Rows already written stay, because there is no transaction.
                Application.DoEvents()
            Next k

        Catch ex As Exception
            ' Exiting here skips the update note and the trial count. Finally still closes the
            ' connection, and rows written before the error remain.
            ProgressText.Text = ""
            MessageBox.Show("RFM分析中にエラーが発生しました。分析設定とデータベースを確認してください。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cn.Close()
        End Try

        ProgressText.Text = ""
        ' A stopped run records no update note, so the display keeps the previous analysis.
        If StopFlag = 1 Then
            MessageBox.Show("RFM分析を中止しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' 分析日と件数を記録（strLastUpdate と結果表示が読み返す）
            ClassRegistry.setUpdateNote(No, AnalysisEndDate.ToString("yyyy/MM/dd"))
        End If

        ' トライアル用の実行回数カウント（DecileAnalysis と同じ）
        If ModeFlag = 0 Then
            ' This runs after a stopped run as well, because it sits outside the StopFlag check.
            ClassRegistry.setStateValue(1)
            ' A license-note line is appended only when setTrialLimitValue returns 0.
            If ClassRegistry.setTrialLimitValue() = 0 Then
                ClassLicense.setLicenseNote()
            End If
        End If
    End Sub

    '''<summary>
    '''F・M の区分（チェックボタンと同じ）。5: B5以上、4: B3+1～B4、3: B2+1～B3、2: B1+1～B2、1: B1以下、
    '''どれにも入らなければ 0
    '''</summary>
    Private Shared Function BandOf(ByVal Value As Decimal, ByVal B5 As Integer, ByVal B4 As Integer, ByVal B3 As Integer, ByVal B2 As Integer, ByVal B1 As Integer) As Byte
        ' Bands are tested from 5 downward and the first match wins. With B5 10, B4 9, B3 6, B2 3
        ' and B1 1, a value of 7 gives 4 and 2 gives 2, while 9.5 falls between B4 and B5 and
        ' gives 0.
        If Value >= B5 Then
            Return 5
        ElseIf Value >= B3 + 1 And Value <= B4 Then
            Return 4
        ElseIf Value >= B2 + 1 And Value <= B3 Then
            Return 3
        ElseIf Value >= B1 + 1 And Value <= B2 Then
            Return 2
        ElseIf Value <= B1 Then
            Return 1
        End If
        ' 0 marks a value in a gap between bands, which AnalysisProcess treats as excluded.
        Return 0
    End Function

    '''<summary>
    '''選択中の分析設定の前回の分析日と件数（全顧客数・分析対象・対象外）を表示する
    '''</summary>
    Private Sub AnalysisResultDisplay()
        ' Noteのない設定では前の設定の値を表示しない
        strLastUpdate = ""
        TotalRecordCount = 0
        TargetRecordCount = 0
        ClassRegistry.getUpdateNote(ArrangeNumber)

        ' An empty strLastUpdate after the read means the setting has no note, so the counts are
        ' blanked.
        If strLastUpdate = "" Then
            LastUpdate.Text = "前回分析日：未分析"
            TotalCount.Text = ""
            TargetCount.Text = ""
            OtherCount.Text = ""
        Else
            LastUpdate.Text = "前回分析日：" & strLastUpdate
            TotalCount.Text = "全顧客数：" & TotalRecordCount.ToString("#,##0") & "件"
            TargetCount.Text = "分析対象：" & TargetRecordCount.ToString("#,##0") & "件"
            ' The excluded count is the difference, so it covers customers in band gaps and
            ' customers with no purchase in the period.
            OtherCount.Text = "対象外：" & (TotalRecordCount - TargetRecordCount).ToString("#,##0") & "件"
        End If
    End Sub

    '''<summary>
    '''分析結果テーブルから、選択中の設定の指定した分析日の結果を削除する
    '''</summary>
    Private Sub DelRFMFieldValue(ByVal dtmDate As Date)
        Dim SQL As String = ""
        Dim cn As DbConnection
        Dim cm As DbCommand
        Dim prm As DbParameter

        If FileType = "40" Then
            cn = New System.Data.Odbc.OdbcConnection(setConnectionString)
            cm = New System.Data.Odbc.OdbcCommand
        Else
            cn = New System.Data.OleDb.OleDbConnection(setConnectionString)
            cm = New System.Data.OleDb.OleDbCommand
        End If

        ' 条件は mnuAnalysisStart_Click の件数確認と同じ（設定ID と 分析日）
        Select Case FileType
            Case "0", "1"
                ' Only types "0" and "1" bracket the table name.
                SQL = "DELETE FROM [" & Trim(RFMTableName) & "] WHERE " & RFMSettingIDField & "=? AND " & RFMDateField & "=?"
            Case "20", "21", "30", "40", "41", "50", "51"
                SQL = "DELETE FROM " & Trim(RFMTableName) & " WHERE " & RFMSettingIDField & "=? AND " & RFMDateField & "=?"
        End Select

        cm.Connection = cn
        cm.CommandText = SQL
        prm = cm.CreateParameter()
        ' This uses the current Cid, unlike AnalysisProcess, which copies it at the start.
        prm.Value = Cid
        cm.Parameters.Add(prm)
        prm = cm.CreateParameter()
        ' The time part is dropped to match the date-only value that AnalysisProcess inserts.
        prm.Value = dtmDate.Date
        cm.Parameters.Add(prm)

        Cursor.Current = Cursors.WaitCursor
        cn.Open()
        cm.ExecuteNonQuery()
        cn.Close()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Class
