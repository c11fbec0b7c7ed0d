' Reads purchase-history statistics from a database chosen on the AnalysisRule form, lets the user
' pick an Access data file, and resets rank settings to sample values. Reference_Button_Click
' opens one connection from setdbConnectionString, then runs four aggregate queries in a fixed
' order on a single command object: average count, maximum count, average total and maximum total.
' Each aggregate wraps an inner query grouped by the link field. The results go to
' FrequencyReference and MonetaryReference only after all four succeed. dbFileType.Text decides
' the dialog filter, the provider and the SQL dialect. Option Strict Off lets that text be
' compared with numbers in If and Select Case.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Friend Class AnalysisRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The file type must be chosen first because it decides the filter. A type other than 0 or 1
    ''' leaves the dialog with no filter.
    ''' </summary>
    Private Sub ReferButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReferButton.Click
        Dim i As Short

        If dbFileType.Text = "" Then
            MessageBox.Show("先にファイル種別を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim FileReference As OpenFileDialog = New OpenFileDialog
        FileReference.Title = "データファイル選択"
        FileReference.FileName = ""
        ' Under Option Strict Off the text is compared as a number, so "0" matches here.
        If dbFileType.Text = 0 Then
            FileReference.Filter = "すべてのファイル (*.*)|*.*|Microsoft Access2000-2003 (*.md*)|*.md*"
            i = 0
        ElseIf dbFileType.Text = 1 Then
            FileReference.Filter = "すべてのファイル (*.*)|*.*|Microsoft Access2007-2013 (*.accd*)|*.accd*"
            i = 1
        End If

        ' FilterIndex counts from 1, so 2 preselects the Access pattern rather than all files.
        FileReference.FilterIndex = 2
        FileReference.RestoreDirectory = True

        If FileReference.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Cancelling, or confirming with no name, leaves the previous path in dbFileName
            ' untouched.
            If FileReference.FileName <> "" Then
                dbFileName.Text = FileReference.FileName
            End If
        End If
        FileReference.Dispose()

    End Sub

    ''' <summary>
    ''' Checks the four required inputs, connects, and then computes frequency and monetary figures
    ''' per link-field value. Any failure shows a message and ends without changing either result
    ''' label.
    ''' </summary>
    Private Sub Reference_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Reference_Button.Click
        ' Holds each of the four scalar results in turn, not a row count.
        Dim dbRecordCount As Integer
        Dim dbCommand As DbCommand
        Dim dbConnection As DbConnection
        Dim dbSQLString As String
        Dim FrequencyResult As String
        Dim MonetaryResult As String
        Dim dbStartDate As Date

        ' dbResultSet holds the grouped inner query and dbTempResultSet the outer aggregate that
        ' wraps it.
        Dim dbResultSet As String = Nothing
        Dim dbTempResultSet As String = Nothing

        ' The checks run in this order, and the first blank one stops. Blankness is judged after
        ' trimming, but only the table name is trimmed when it is put into SQL.
        If Len(Trim(dbSubTableName.Text)) = 0 Then
            MessageBox.Show("購買履歴テーブルが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Len(Trim(dbSubLinkField.Text)) = 0 Then
            MessageBox.Show("履歴側リンクフィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Len(Trim(dbDateField.Text)) = 0 Then
            MessageBox.Show("購買日フィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Len(Trim(dbMoneyField.Text)) = 0 Then
            MessageBox.Show("購入金額フィールドが選択させていないためチェックできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        dbConnection = Nothing

        Try
            ' The string comparison means only type "40" gets ODBC. Every other type, 41 included,
            ' goes through OLE DB.
            If dbFileType.Text = "40" Then
                dbConnection = New OdbcConnection(setdbConnectionString)
                dbCommand = New OdbcCommand
            Else
                dbConnection = New OleDbConnection(setdbConnectionString)
                dbCommand = New OleDbCommand
            End If

            dbCommand.Connection = dbConnection
            dbConnection.Open()
        Catch ex As Exception
            ' An open failure ends the check after showing the error. The wait cursor is set only after
            ' this block, so this early exit leaves the cursor unchanged.
            MessageBox.Show("データベースに接続できませんでした。" & vbCrLf & ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The wait cursor starts only after a successful connect. Each later failure path resets
        ' it and closes the connection itself.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'スタート日を取得
        If IsDate(StartDate.Text) Then
            dbStartDate = StartDate.Text
        Else
            dbStartDate = "1900/01/01"
        End If

        ' The inner query gives one count per link value, over rows with a non-negative amount on
        ' or after the start date. For example, customer A with 3 such rows and B with 1 yield
        ' counts 3 and 1. 0/1 use bracketed names and #date#, 20/21 use brackets with a quoted
        ' date, and the rest use bare names.
        Select Case dbFileType.Text
            Case 0, 1
                dbResultSet = "SELECT COUNT([" & dbSubLinkField.Text & "]) AS dbSubLinkFieldCOUNT" & _
                        " FROM [" & Trim(dbSubTableName.Text) & "]" & _
                        " WHERE [" & dbMoneyField.Text & "] >= 0" & _
                        " AND [" & dbDateField.Text & "] >= #" & dbStartDate & "#" & _
                        " GROUP BY [" & dbSubLinkField.Text & "]"

            Case 20, 21
                dbResultSet = "SELECT COUNT([" & dbSubLinkField.Text & "]) AS dbSubLinkFieldCOUNT" & _
                        " FROM [" & Trim(dbSubTableName.Text) & "]" & _
                        " WHERE [" & dbMoneyField.Text & "] >= 0" & _
                        " AND [" & dbDateField.Text & "] >= '" & dbStartDate & "'" & _
                        " GROUP BY [" & dbSubLinkField.Text & "]"

            Case 30
                dbResultSet = "SELECT COUNT(" & dbSubLinkField.Text & ") AS dbSubLinkFieldCOUNT" & _
                        " FROM " & Trim(dbSubTableName.Text) & _
                        " WHERE " & dbMoneyField.Text & " >= 0" & _
                        " AND " & dbDateField.Text & " >= '" & dbStartDate & "'" & _
                        " GROUP BY " & dbSubLinkField.Text & ""

            Case 40, 41
                dbResultSet = "SELECT COUNT(" & dbSubLinkField.Text & ") AS dbSubLinkFieldCOUNT" & _
                        " FROM " & Trim(dbSubTableName.Text) & _
                        " WHERE " & dbMoneyField.Text & " >= 0" & _
                        " AND " & dbDateField.Text & " >= '" & dbStartDate & "'" & _
                        " GROUP BY " & dbSubLinkField.Text & ""

            Case 50, 51
                dbResultSet = "SELECT COUNT(" & dbSubLinkField.Text & ") AS dbSubLinkFieldCOUNT" & _
                        " FROM " & Trim(dbSubTableName.Text) & _
                        " WHERE " & dbMoneyField.Text & " >= 0" & _
                        " AND " & dbDateField.Text & " >= '" & dbStartDate & "'" & _
                        " GROUP BY " & dbSubLinkField.Text & ""

        End Select

        ' The outer query treats the grouped query as a derived table. The alias syntax differs:
        ' none for 0, 1 and 30, DERIVEDTBL for 20 and 21, and AS SUB for 40, 41, 50 and 51.
        Select Case dbFileType.Text
            Case 0, 1, 30
                dbTempResultSet = "SELECT Avg(dbSubLinkFieldCOUNT) FROM (" & dbResultSet & ")"

            Case 20, 21
                dbTempResultSet = "SELECT Avg(dbSubLinkFieldCOUNT) FROM (" & dbResultSet & ") DERIVEDTBL"

            Case 40, 41
                dbTempResultSet = "SELECT Avg(dbSubLinkFieldCOUNT) FROM (" & dbResultSet & ") AS SUB"

            Case 50, 51
                dbTempResultSet = "SELECT Avg(dbSubLinkFieldCOUNT) FROM (" & dbResultSet & ") AS SUB"

        End Select

        Try
            dbCommand.CommandText = dbTempResultSet
            ' ExecuteScalar returns the first column of the first row, and assigning it to an
            ' Integer rounds the average. Counts 3 and 1 give 2, and 2.5 would become 2 because VB
            ' rounds halves to even. With no matching rows AVG yields NULL, and DBNull cannot
            ' convert to Integer, so the catch handles it.
            dbRecordCount = dbCommand.ExecuteScalar
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            dbConnection.Close()
            MessageBox.Show("平均購買回数を計算する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Int has nothing left to truncate, since the value is already an Integer.
        FrequencyResult = "平均購買回数 : " & Int(dbRecordCount)

        Select Case dbFileType.Text
            Case 0, 1, 30
                ' The maximum reuses the same grouped count query. dbResultSet is rebuilt only for
                ' the monetary part below.
                dbTempResultSet = "SELECT MAX(dbSubLinkFieldCOUNT) FROM (" & dbResultSet & ")"

            Case 20, 21
                dbTempResultSet = "SELECT MAX(dbSubLinkFieldCOUNT) FROM (" & dbResultSet & ") DERIVEDTBL"

            Case 40, 41
                dbTempResultSet = "SELECT MAX(dbSubLinkFieldCOUNT) FROM (" & dbResultSet & ") AS SUB"

            Case 50, 51
                dbTempResultSet = "SELECT MAX(dbSubLinkFieldCOUNT) FROM (" & dbResultSet & ") AS SUB"

        End Select

        Try
            dbCommand.CommandText = dbTempResultSet
            dbRecordCount = dbCommand.ExecuteScalar
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            dbConnection.Close()
            MessageBox.Show("最大購買回数を計算する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        FrequencyResult &= " / 最大購買回数 : " & Int(dbRecordCount)

        ' The second grouped query sums the amount per link value with the same filters. For
        ' example, A's purchases of 1000 and 500 give a total of 1500.
        Select Case dbFileType.Text
            Case 0, 1
                dbResultSet = "SELECT SUM([" & dbMoneyField.Text & "]) AS dbMoneyFieldTotal" & _
                        " FROM [" & Trim(dbSubTableName.Text) & "]" & _
                        " WHERE [" & dbMoneyField.Text & "] >= 0" & _
                        " AND [" & dbDateField.Text & "] >= #" & dbStartDate & "#" & _
                        " GROUP BY [" & dbSubLinkField.Text & "]"

            Case 20, 21
                dbResultSet = "SELECT SUM([" & dbMoneyField.Text & "]) AS dbMoneyFieldTotal" & _
                        " FROM [" & Trim(dbSubTableName.Text) & "]" & _
                        " WHERE [" & dbMoneyField.Text & "] >= 0" & _
                        " AND [" & dbDateField.Text & "] >= '" & dbStartDate & "'" & _
                        " GROUP BY [" & dbSubLinkField.Text & "]"

            Case 30
                dbResultSet = "SELECT SUM(" & dbMoneyField.Text & ") AS dbMoneyFieldTotal" & _
                        " FROM " & Trim(dbSubTableName.Text) & _
                        " WHERE " & dbMoneyField.Text & " >= 0" & _
                        " AND " & dbDateField.Text & " >= '" & dbStartDate & "'" & _
                        " GROUP BY " & dbSubLinkField.Text & ""

            Case 40, 41
                dbResultSet = "SELECT SUM(" & dbMoneyField.Text & ") AS dbMoneyFieldTotal" & _
                        " FROM " & Trim(dbSubTableName.Text) & _
                        " WHERE " & dbMoneyField.Text & " >= 0" & _
                        " AND " & dbDateField.Text & " >= '" & dbStartDate & "'" & _
                        " GROUP BY " & dbSubLinkField.Text & ""

            Case 50, 51
                dbResultSet = "SELECT SUM(" & dbMoneyField.Text & ") AS dbMoneyFieldTotal" & _
                        " FROM " & Trim(dbSubTableName.Text) & _
                        " WHERE " & dbMoneyField.Text & " >= 0" & _
                        " AND " & dbDateField.Text & " >= '" & dbStartDate & "'" & _
                        " GROUP BY " & dbSubLinkField.Text & ""

        End Select

        ' The same alias rules as for the count aggregates apply to the monetary subquery.
        Select Case dbFileType.Text
            Case 0, 1, 30
                dbTempResultSet = "SELECT Avg(dbMoneyFieldTotal) FROM (" & dbResultSet & ")"

            Case 20, 21
                dbTempResultSet = "SELECT Avg(dbMoneyFieldTotal) FROM (" & dbResultSet & ") DERIVEDTBL"

            Case 40, 41
                dbTempResultSet = "SELECT Avg(dbMoneyFieldTotal) FROM (" & dbResultSet & ") AS SUB"

            Case 50, 51
                dbTempResultSet = "SELECT Avg(dbMoneyFieldTotal) FROM (" & dbResultSet & ") AS SUB"

        End Select

        Try
            dbCommand.CommandText = dbTempResultSet
            dbRecordCount = dbCommand.ExecuteScalar
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            dbConnection.Close()
            MessageBox.Show("平均購買金額を計算する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' The Integer from Int is turned into a string, parsed back as a Currency-style Decimal,
        ' and then joined as text. A total averaging 1500 shows as 1500.
        MonetaryResult = "平均購買金額 : " & Decimal.Parse(Int(dbRecordCount), Globalization.NumberStyles.Currency)

        Select Case dbFileType.Text
            Case 0, 1, 30
                dbTempResultSet = "SELECT MAX(dbMoneyFieldTotal) FROM (" & dbResultSet & ")"

            Case 20, 21
                dbTempResultSet = "SELECT MAX(dbMoneyFieldTotal) FROM (" & dbResultSet & ") DERIVEDTBL"

            Case 40, 41
                dbTempResultSet = "SELECT MAX(dbMoneyFieldTotal) FROM (" & dbResultSet & ") AS SUB"

            Case 50, 51
                dbTempResultSet = "SELECT MAX(dbMoneyFieldTotal) FROM (" & dbResultSet & ") AS SUB"

        End Select

        Try
            dbCommand.CommandText = dbTempResultSet
            dbRecordCount = dbCommand.ExecuteScalar
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Cursors.Default
            dbConnection.Close()
            MessageBox.Show("最大購買金額を計算する際にエラーが発生しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' The connection is closed here only on the success path. Each catch block closes it
        ' before its own exit.
        dbConnection.Close()
        MonetaryResult &= " / 最大購買金額 : " & Decimal.Parse(Int(dbRecordCount), Globalization.NumberStyles.Currency)

        ' Both labels change together, so a failure in any query leaves the earlier results
        ' showing.
        FrequencyReference.Text = FrequencyResult
        MonetaryReference.Text = MonetaryResult

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Confirms before handing the overwrite of the current rank settings to setRankSample.
    ''' </summary>
    Private Sub RankSampleButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RankSampleButton.Click
        ' Only Yes goes on to replace the rank settings. No and Cancel both stop here.
        If MessageBox.Show("現在のランク設定をクリアしてサンプル設定値に変更してよろしいですか", _AssemblyName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) _
         <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Call setRankSample()

    End Sub

End Class
