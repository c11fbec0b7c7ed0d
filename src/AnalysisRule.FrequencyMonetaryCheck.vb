' Two button handlers check the threshold boxes against purchase history: Frequency counts
' purchases per customer, and Monetary sums the purchase amount per customer. Each handler first
' requires the history table, link, date and amount fields to be chosen, and requires its five
' borders to be filled in and strictly descending. It then opens a single connection and runs six
' queries on it. Each query groups history rows by the link field and counts the groups whose
' count or sum falls in one band. Pass 0 counts every group and becomes the denominator. Passes 1
' to 5 write a count and a percentage into FCount(i) or MCount(i).
Partial Friend Class AnalysisRule
    Inherits System.Windows.Forms.Form

    ''Frequencyの設定値のチェック処理
    Private Sub FrequencyCheck_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FrequencyCheck.Click
        Dim db_odbcCn As System.Data.Common.DbConnection
        Dim db_odbcCmd As System.Data.Common.DbCommand
        Dim Sql1, Sql2, Sql3 As String    ''SQL文作成エリア
        Dim i As Byte
        ' Holds the number of groups found on pass 0; later passes divide by it to get their
        ' share.
        Dim kcount As Integer
        Dim allCount As Integer

        Dim workStartDate As Date

        ' The four selection checks run in order and stop at the first empty one. No connection is
        ' made until they and the border checks pass.
        If Len(Trim(dbSubTableName.Text)) = 0 Then
            MessageBox.Show("購買履歴テーブルが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Len(Trim(dbSubLinkField.Text)) = 0 Then
            MessageBox.Show("履歴側リンクフィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Len(Trim(dbDateField.Text)) = 0 Then
            MessageBox.Show("購買日フィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Len(Trim(dbMoneyField.Text)) = 0 Then
            MessageBox.Show("購入金額フィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ''F1～F5の設定値の大小関係をチェックする
        If borderF5.Text = "" Or borderF4.Text = "" Or borderF3.Text = "" Or borderF2.Text = "" Or borderF1.Text = "" Then
            MessageBox.Show("F5～F1の値が全て設定されている必要があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' Val reads only a leading number, so text such as "abc" becomes 0. Equal neighbours fail
        ' the check. For example, F1=1, F2=2, F3=4, F4=8, F5=9 passes, but F1=2, F2=2 does not.
        If Val(borderF5.Text) > Val(borderF4.Text) And Val(borderF4.Text) > Val(borderF3.Text) And Val(borderF3.Text) > Val(borderF2.Text) And Val(borderF2.Text) > Val(borderF1.Text) Then
        Else
            MessageBox.Show("F5～F1のいずれかの設定値の大小関係が正しくありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        db_odbcCn = Nothing
        Try
            ' Only the text "40" selects ODBC. Every other type, including 41, uses OLE DB, even
            ' though 41 builds the same SQL as 40.
            If dbFileType.Text = "40" Then
                db_odbcCn = New System.Data.Odbc.OdbcConnection(setdbConnectionString())
                db_odbcCmd = New System.Data.Odbc.OdbcCommand
            Else
                db_odbcCn = New System.Data.OleDb.OleDbConnection(setdbConnectionString())
                db_odbcCmd = New System.Data.OleDb.OleDbCommand
            End If
            db_odbcCmd.Connection = db_odbcCn
            db_odbcCn.Open()
        Catch ex As Exception
            ' A failed open shows a message and returns. The wait cursor has not been set yet, so it
            ' does not need to be reset.
            MessageBox.Show("データベースに接続できませんでした。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return   ''エラーならば終了する
        End Try

        ' The wait cursor is set only after the open succeeds. From here on, each exit path resets
        ' it and closes the connection.
        Cursor.Current = Cursors.WaitCursor

        ''開始日が日付型なら入れる
        If IsDate(StartDate.Text) Then
            workStartDate = CDate(StartDate.Text)
        Else
            workStartDate = CDate("1900/01/01")
        End If

        ' Pass 0 gets the total number of groups. Passes 1 to 5 each fill the band with the same
        ' index.
        For i = 0 To 5

            ''SQL文を作成
            Select Case i
                Case 5
                    ' With F1=1, F2=2, F3=4, F4=8, F5=9, the bands are: 1 is up to 1, 2 is exactly
                    ' 2, 3 is 3 to 4, 4 is 5 to 8, and 5 is 9 or more. Adding one to the lower
                    ' border keeps neighbouring bands from sharing a value.
                    Sql3 = "FrequencyCount >= " & Val(borderF5.Text)
                Case 4
                    Sql3 = "(FrequencyCount BETWEEN " & CStr(Val(borderF3.Text) + 1) & " AND " & Val(borderF4.Text) & ")"
                Case 3
                    Sql3 = "(FrequencyCount BETWEEN " & CStr(Val(borderF2.Text) + 1) & " AND " & Val(borderF3.Text) & ")"
                Case 2
                    Sql3 = "(FrequencyCount BETWEEN " & CStr(Val(borderF1.Text) + 1) & " AND " & Val(borderF2.Text) & ")"
                Case 1
                    Sql3 = "FrequencyCount <= " & Val(borderF1.Text)
                Case 0
                    ' A grouped COUNT(*) is at least 1, so this condition matches every group and
                    ' yields the total.
                    Sql3 = "FrequencyCount >= 0"     ''合計を求める
            End Select

            ' dbFileType.Text is compared with numeric cases. Types 0 and 1 bracket names and wrap
            ' the date in #. Types 20 and 21 bracket names and quote the date. Types 30, 40/41 and
            ' 50/51 use bare names and a quoted date. The date is turned into text by default
            ' conversion, so its format follows the current culture.
            Select Case dbFileType.Text
                Case 0, 1
                    ' Returns one row per link value, holding that value's number of purchases
                    ' from the start date on. Rows with a negative amount are left out.
                    Sql1 = "SELECT COUNT(*) AS FrequencyCount FROM [" & Trim(dbSubTableName.Text) & "] WHERE [" & dbDateField.Text & "] >= #" & workStartDate & "# AND [" & dbMoneyField.Text & "] >= 0 GROUP BY [" & dbSubLinkField.Text & "]"
                Case 20, 21
                    Sql1 = "SELECT COUNT(*) AS FrequencyCount FROM [" & Trim(dbSubTableName.Text) & "] WHERE [" & dbDateField.Text & "] >= '" & workStartDate & "' AND [" & dbMoneyField.Text & "] >= 0 GROUP BY [" & dbSubLinkField.Text & "]"
                Case 30
                    Sql1 = "SELECT COUNT(*) AS FrequencyCount FROM " & Trim(dbSubTableName.Text) & " WHERE " & dbDateField.Text & " >= '" & workStartDate & "' AND " & dbMoneyField.Text & " >= 0 GROUP BY " & dbSubLinkField.Text & ""
                Case 40, 41
                    Sql1 = "SELECT COUNT(*) AS FrequencyCount FROM " & Trim(dbSubTableName.Text) & " WHERE " & dbDateField.Text & " >= '" & workStartDate & "' AND " & dbMoneyField.Text & " >= 0 GROUP BY " & dbSubLinkField.Text & ""
                Case 50, 51
                    Sql1 = "SELECT COUNT(*) AS FrequencyCount FROM " & Trim(dbSubTableName.Text) & " WHERE " & dbDateField.Text & " >= '" & workStartDate & "' AND " & dbMoneyField.Text & " >= 0 GROUP BY " & dbSubLinkField.Text & ""
            End Select

            ' The outer query counts the grouped rows that satisfy the band condition. The derived
            ' table has no alias for 0, 1 and 30, DERIVEDTBL for 20 and 21, and "AS SUB" for 40 to
            ' 51.
            Select Case dbFileType.Text
                Case 0, 1, 30
                    Sql2 = "SELECT COUNT(*) FROM (" & Sql1 & ") WHERE " & Sql3
                Case 20, 21
                    Sql2 = "SELECT COUNT(*) FROM (" & Sql1 & ") DERIVEDTBL WHERE " & Sql3
                Case 40, 41
                    Sql2 = "SELECT COUNT(*) FROM (" & Sql1 & ") AS SUB WHERE " & Sql3
                Case 50, 51
                    Sql2 = "SELECT COUNT(*) FROM (" & Sql1 & ") AS SUB WHERE " & Sql3
            End Select

            Try
                db_odbcCmd.CommandText = Sql2
                ' ExecuteScalar returns an Object, which is converted to Integer when it is
                ' assigned here.
                allCount = db_odbcCmd.ExecuteScalar()
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                db_odbcCn.Close()
                MessageBox.Show("Frequencyの設定値をチェックする際にエラーが発生しました。")
                Exit Sub
            End Try
            ' Pass 0 runs first, so kcount is set before any band works out its percentage.
            If i = 0 Then
                kcount = allCount

            Else

                Try
                    If allCount = 0 Then
                        ' This branch avoids dividing by kcount when there are no groups at all,
                        ' where kcount is also 0.
                        FCount(i).Text = "0件  0.0%"

                    Else
                        ' Rounds to one decimal place. For example, allCount=37 and kcount=120
                        ' give 37/120*1000=308.33; adding 0.5 and applying Int gives 308, and
                        ' dividing by 10 gives 30.8. The text shown is "37件  30.8%".
                        FCount(i).Text = allCount.ToString("#,##0") & "件  " & (Int(allCount / kcount * 1000 + 0.5) / 10).ToString("#0.0") & "%"
                    End If
                Catch ex As System.Exception
                    Cursor.Current = Cursors.Default
                    db_odbcCn.Close()
                    MessageBox.Show("購買日フィールド又は購買金額フィールドの設定に誤りがあるか、データが不正です。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End Try
            End If
            ' Both strings are rebuilt on every pass. Sql3 needs no reset because every value of i
            ' assigns it.
            Sql1 = ""
            Sql2 = ""
        Next i

        ' The normal exit closes the single connection shared by all six queries, then restores
        ' the cursor.
        db_odbcCn.Close()

        Cursor.Current = Cursors.Default

    End Sub

    ''Monetaryの設定値のチェック処理
    Private Sub MonetaryCheck_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MonetaryCheck.Click
        Dim db_odbcCn As System.Data.Common.DbConnection
        Dim db_odbcCmd As System.Data.Common.DbCommand
        Dim Sql1, Sql2, Sql3 As String    ''SQL文作成エリア
        Dim i As Byte
        Dim kcount As Integer
        Dim allCount As Integer

        Dim workStartDate As Date

        If Len(Trim(dbSubTableName.Text)) = 0 Then
            MessageBox.Show("購買履歴テーブルが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Len(Trim(dbSubLinkField.Text)) = 0 Then
            MessageBox.Show("履歴側リンクフィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Len(Trim(dbDateField.Text)) = 0 Then
            MessageBox.Show("購買日フィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        If Len(Trim(dbMoneyField.Text)) = 0 Then
            MessageBox.Show("購入金額フィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ''M1～M5の設定値の大小関係をチェックする
        If borderM5.Text = "" Or borderM4.Text = "" Or borderM3.Text = "" Or borderM2.Text = "" Or borderM1.Text = "" Then
            MessageBox.Show("M5～M1の値が全て設定されている必要があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' Same strict ordering rule as for F, applied to the amount borders, with Val turning
        ' non-numeric text into 0.
        If Val(borderM5.Text) > Val(borderM4.Text) And Val(borderM4.Text) > Val(borderM3.Text) And Val(borderM3.Text) > Val(borderM2.Text) And Val(borderM2.Text) > Val(borderM1.Text) Then
        Else
            MessageBox.Show("M5～M1のいずれかの設定値の大小関係が正しくありません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        db_odbcCn = Nothing
        Try
            If dbFileType.Text = "40" Then
                db_odbcCn = New System.Data.Odbc.OdbcConnection(setdbConnectionString())
                db_odbcCmd = New System.Data.Odbc.OdbcCommand
            Else
                db_odbcCn = New System.Data.OleDb.OleDbConnection(setdbConnectionString())
                db_odbcCmd = New System.Data.OleDb.OleDbCommand
            End If
            db_odbcCmd.Connection = db_odbcCn
            db_odbcCn.Open()
        Catch ex As Exception
            MessageBox.Show("データベースに接続できませんでした。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return   ''エラーならば終了する
        End Try

        Cursor.Current = Cursors.WaitCursor

        ''開始日が日付型なら入れる
        If IsDate(StartDate.Text) Then
            workStartDate = CDate(StartDate.Text)
        Else
            workStartDate = CDate("1900/01/01")
        End If

        For i = 0 To 5

            ''SQL文を作成
            Select Case i
                Case 5
                    ' With M1=1000, M2=5000, M3=10000, M4=30000, M5=30001, the bands are: up to
                    ' 1000, 1001 to 5000, 5001 to 10000, 10001 to 30000, and 30001 or more.
                    Sql3 = "MonetarySum >= " & Val(borderM5.Text)
                Case 4
                    Sql3 = "(MonetarySum BETWEEN " & CStr(Val(borderM3.Text) + 1) & " AND " & Val(borderM4.Text) & ")"
                Case 3
                    Sql3 = "(MonetarySum BETWEEN " & CStr(Val(borderM2.Text) + 1) & " AND " & Val(borderM3.Text) & ")"
                Case 2
                    Sql3 = "(MonetarySum BETWEEN " & CStr(Val(borderM1.Text) + 1) & " AND " & Val(borderM2.Text) & ")"
                Case 1
                    Sql3 = "MonetarySum <= " & Val(borderM1.Text)
                Case 0
                    ' The inner filter keeps only rows whose amount is 0 or more. Every group's
                    ' sum is therefore non-negative, so this condition counts all groups.
                    Sql3 = "MonetarySum >= 0"     ''合計を求める
            End Select

            Select Case dbFileType.Text
                Case 0, 1
                    ' Like the frequency query, but each link value gets the sum of its amounts
                    ' instead of a row count, under the same date and non-negative amount filters.
                    Sql1 = "SELECT SUM([" & Trim(dbMoneyField.Text) & "]) AS MonetarySum FROM [" & Trim(dbSubTableName.Text) & "] WHERE [" & dbDateField.Text & "] >= #" & workStartDate & "# AND [" & dbMoneyField.Text & "] >= 0 GROUP BY [" & dbSubLinkField.Text & "]"
                Case 20, 21
                    Sql1 = "SELECT SUM([" & Trim(dbMoneyField.Text) & "]) AS MonetarySum FROM [" & Trim(dbSubTableName.Text) & "] WHERE [" & dbDateField.Text & "] >= '" & workStartDate & "' AND [" & dbMoneyField.Text & "] >= 0 GROUP BY [" & dbSubLinkField.Text & "]"
                Case 30
                    Sql1 = "SELECT SUM(" & Trim(dbMoneyField.Text) & ") AS MonetarySum FROM " & Trim(dbSubTableName.Text) & " WHERE " & dbDateField.Text & " >= '" & workStartDate & "' AND " & dbMoneyField.Text & " >= 0 GROUP BY " & dbSubLinkField.Text & ""
                Case 40, 41
                    Sql1 = "SELECT SUM(" & Trim(dbMoneyField.Text) & ") AS MonetarySum FROM " & Trim(dbSubTableName.Text) & " WHERE " & dbDateField.Text & " >= '" & workStartDate & "' AND " & dbMoneyField.Text & " >= 0 GROUP BY " & dbSubLinkField.Text & ""
                Case 50, 51
                    Sql1 = "SELECT SUM(" & Trim(dbMoneyField.Text) & ") AS MonetarySum FROM " & Trim(dbSubTableName.Text) & " WHERE " & dbDateField.Text & " >= '" & workStartDate & "' AND " & dbMoneyField.Text & " >= 0 GROUP BY " & dbSubLinkField.Text & ""
            End Select

            ' Wraps the grouped sums exactly as the frequency check does, using the same aliases
            ' for each file type.
            Select Case dbFileType.Text
                Case 0, 1, 30
                    Sql2 = "SELECT COUNT(*) FROM (" & Sql1 & ") WHERE " & Sql3
                Case 20, 21
                    Sql2 = "SELECT COUNT(*) FROM (" & Sql1 & ") DERIVEDTBL WHERE " & Sql3
                Case 40, 41
                    Sql2 = "SELECT COUNT(*) FROM (" & Sql1 & ") AS SUB WHERE " & Sql3
                Case 50, 51
                    Sql2 = "SELECT COUNT(*) FROM (" & Sql1 & ") AS SUB WHERE " & Sql3
            End Select

            Try
                db_odbcCmd.CommandText = Sql2
                allCount = db_odbcCmd.ExecuteScalar()
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                db_odbcCn.Close()
                MessageBox.Show("Monetaryの設定値をチェックする際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End Try

            Sql1 = ""
            Sql2 = ""

            ' As in the frequency check, pass 0 supplies the denominator that passes 1 to 5 divide
            ' by.
            If i = 0 Then
                kcount = allCount

            Else

                Try
                    If allCount = 0 Then
                        MCount(i).Text = "0件  0.0%"

                    Else
                        ' The rounding is the same as for frequency. For example, 250 of 800
                        ' groups gives 312.5+0.5=313, so the text is "250件  31.3%". The pattern
                        ' "##0.0" prints the same text as "#0.0" for shares up to 100.
                        MCount(i).Text = allCount.ToString("#,##0") & "件  " & (Int(allCount / kcount * 1000 + 0.5) / 10).ToString("##0.0") & "%"
                    End If
                Catch ex As System.Exception
                    Cursor.Current = Cursors.Default
                    db_odbcCn.Close()
                    MessageBox.Show("購買日フィールド又は購買金額フィールドの設定に誤りがあるか、データが不正です。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End Try
            End If
        Next i

        ' The connection is closed and the cursor restored only here on success; each error branch
        ' does the same itself.
        db_odbcCn.Close()

        Cursor.Current = Cursors.Default

    End Sub

End Class
