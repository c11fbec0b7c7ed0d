' Runs the decile-analysis dialog for one setting. On load it lists the distinct past runs (run
' date, period start, period end) stored for the current setting ID. On OK it checks the result
' table for a run with the same start, end and setting, and after the user confirms it deletes
' those old rows before calling DecileAnalysis. The shared FileType code picks both the connection
' class and the SQL dialect, while the table and column names, setting ID and connection string
' are shared values read on each call. The chosen period goes into shared dtStartDate and
' dtEndDate before any query runs, and Cancel clears them.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OleDb

Public Class DialogDecile

    ''' <summary>
    ''' Clears the shared period so later code sees no selected range, then closes the dialog; any
    ''' exception inside the body is swallowed.
    ''' </summary>
    Private Sub DecileCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecileCancelButton.Click
        Try
            '初期化
            dtStartDate = Nothing
            dtEndDate = Nothing

            Me.Close()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Both pickers must have text. The same message covers either one being empty, and
        ' returning leaves the dialog open.
        If String.IsNullOrEmpty(StartDate.Text) Then
            MessageBox.Show("分析対象期間を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        ElseIf String.IsNullOrEmpty(EndDate.Text) Then
            MessageBox.Show("分析対象期間を入力してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        ' The shared period is set from the picker text before the duplicate check, so it stays
        ' set even if the user later declines or the analysis fails.
        dtStartDate = StartDate.Text
        dtEndDate = EndDate.Text

        '同じ期間で解析を行っていないかチェック
        Dim DecileCount As Integer
        Dim dbCommand As DbCommand
        Dim dbConnection As DbConnection
        Dim RetInt As Short
        Dim SQL As String = Nothing

        dbConnection = Nothing
        ' Only FileType "40" gets an ODBC connection; every other code, including "41", goes
        ' through OLE DB.
        If FileType = "40" Then
            dbConnection = New OdbcConnection(setConnectionString)
            dbCommand = New OdbcCommand
        Else
            dbConnection = New OleDbConnection(setConnectionString)
            dbCommand = New OleDbCommand
        End If

        ' Each branch builds the same count, filtered on start date, end date and setting ID.
        ' Codes "0" and "1" bracket the table name and wrap dates in # delimiters, while the
        ' others quote dates as strings. A code not listed here leaves SQL as Nothing.
        Select Case FileType
            Case "0", "1"
                SQL = "SELECT Count(*) FROM [" & DecileTableName & "] WHERE " & _
                DecileSDateField & "=#" & dtStartDate & "# AND " & _
                DecileEDateField & "=#" & dtEndDate & "# AND " & _
                DecileSettingIDField & "=" & Cid & ";"
            Case "20", "21"
                SQL = "SELECT Count(*) FROM [" & DecileTableName & "] WHERE " & _
                DecileSDateField & "= '" & dtStartDate & "' AND " & _
                DecileEDateField & "= '" & dtEndDate & "' AND " & _
                DecileSettingIDField & "=" & Cid & ";"
            Case "30"
                SQL = "SELECT Count(*) FROM " & _
                DecileTableName & " WHERE " & _
                DecileSDateField & "= '" & dtStartDate & "' AND " & _
                DecileEDateField & "= '" & dtEndDate & "' AND " & _
                DecileSettingIDField & "=" & Cid
            Case "40", "41"
                SQL = "SELECT Count(*) FROM " & _
                DecileTableName & " WHERE " & _
                DecileSDateField & "= '" & dtStartDate & "' AND " & _
                DecileEDateField & "= '" & dtEndDate & "' AND " & _
                DecileSettingIDField & "=" & Cid
            Case "50", "51"
                SQL = "SELECT Count(*) FROM " & _
                DecileTableName & " WHERE " & _
                DecileSDateField & "= '" & dtStartDate & "' AND " & _
                DecileEDateField & "= '" & dtEndDate & "' AND " & _
                DecileSettingIDField & "=" & Cid
        End Select

        dbCommand.Connection = dbConnection
        ' Open sits outside the Try, so a failed open throws straight out of the handler. Once the
        ' connection is open, Finally closes it even if the query fails.
        dbConnection.Open()
        Try
            dbCommand.CommandText = SQL
            ' The scalar count is converted implicitly to Integer. Zero means no stored run
            ' matches this exact period and setting.
            DecileCount = dbCommand.ExecuteScalar()
        Finally
            dbConnection.Close()
        End Try

        ' Answering No returns with the dialog open and nothing deleted. Yes removes every row
        ' matching the same three conditions and then runs the analysis again.
        If DecileCount > 0 Then
            If MessageBox.Show("既に同じ期間で分析を行っています。" & vbNewLine & "分析を実行すると同じ期間の旧分析結果は削除されます。" & vbNewLine & "分析を実行しますか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' Uses the same dialect rules and filter as the count query, so the delete removes
            ' exactly the rows that were counted.
            Select Case FileType
                Case "0", "1"
                    SQL = "DELETE FROM [" & DecileTableName & "] WHERE " & _
                    DecileSDateField & "=#" & dtStartDate & "# AND " & _
                    DecileEDateField & "=#" & dtEndDate & "# AND " & _
                    DecileSettingIDField & "=" & Cid & ";"
                Case "20", "21"
                    SQL = "DELETE FROM [" & DecileTableName & "] WHERE " & _
                    DecileSDateField & "= '" & dtStartDate & "' AND " & _
                    DecileEDateField & "= '" & dtEndDate & "' AND " & _
                    DecileSettingIDField & "=" & Cid & ";"
                Case "30"
                    SQL = "DELETE FROM " & _
                    DecileTableName & " WHERE " & _
                    DecileSDateField & "= '" & dtStartDate & "' AND " & _
                    DecileEDateField & "= '" & dtEndDate & "' AND " & _
                    DecileSettingIDField & "=" & Cid
                Case "40", "41"
                    SQL = "DELETE FROM " & _
                    DecileTableName & " WHERE " & _
                    DecileSDateField & "= '" & dtStartDate & "' AND " & _
                    DecileEDateField & "= '" & dtEndDate & "' AND " & _
                    DecileSettingIDField & "=" & Cid
                Case "50", "51"
                    SQL = "DELETE FROM " & _
                    DecileTableName & " WHERE " & _
                    DecileSDateField & "= '" & dtStartDate & "' AND " & _
                    DecileEDateField & "= '" & dtEndDate & "' AND " & _
                    DecileSettingIDField & "=" & Cid
            End Select

            ' The command and connection from the count are reused; the connection was closed
            ' above and is reopened here.
            dbCommand.Connection = dbConnection
            dbConnection.Open()
            Try
                dbCommand.CommandText = SQL
                dbCommand.ExecuteNonQuery()
            Finally
                dbConnection.Close()
            End Try
        End If

        ' The dialog closes only when DecileAnalysis returns zero. Any other result leaves it open
        ' with the period still set.
        RetInt = DecileAnalysis(dtStartDate, dtEndDate)
        If RetInt = 0 Then
            Me.Close()
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Presets the period pickers and fills ListView1 with one row per past run for the current
    ''' setting.
    ''' </summary>
    Private Sub DialogDecile_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim dbConnection As DbConnection
        Dim ToDay As DateTime = DateTime.Today
        ' AddMonths clamps to the last valid day, so on the 31st the start becomes the last day of
        ' the previous month when that month is shorter.
        StartDate.Value = ToDay.AddMonths(-1)
        EndDate.Value = ToDay

        Dim dbCommand As DbCommand
        Dim SQL As String = ""
        Dim dbReader As DbDataReader
        Dim rec() As String
        Dim DecileDate As DateTime
        Dim DecileSDate As DateTime
        Dim DecileEDate As DateTime
        Select Case FileType
            Case "0", "1"
                ' Grouping on run date, start and end collapses the many result rows of one run
                ' into a single line. Sorting by run date descending puts the newest run first.
                ' The aliases dt1 to dt3 let the reader loop ignore the configured column names.
                SQL = "SELECT " & DecileDateField & " As dt1, " & DecileSDateField & " As dt2, " & DecileEDateField & " As dt3 FROM [" & DecileTableName & "] WHERE " & DecileSettingIDField & "=" & Cid & " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & " ORDER BY " & DecileDateField & " DESC;"
            Case "20", "21"
                SQL = "SELECT " & DecileDateField & " As dt1, " & DecileSDateField & " As dt2, " & DecileEDateField & " As dt3 FROM [" & DecileTableName & "] WHERE " & DecileSettingIDField & "=" & Cid & " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & " ORDER BY " & DecileDateField & " DESC;"
            Case "30"
                SQL = "SELECT " & DecileDateField & " As dt1, " & DecileSDateField & " As dt2, " & DecileEDateField & " As dt3 FROM " & DecileTableName & " WHERE " & DecileSettingIDField & "=" & Cid & " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & " ORDER BY " & DecileDateField & " DESC"
            Case "40", "41"
                SQL = "SELECT " & DecileDateField & " As dt1, " & DecileSDateField & " As dt2, " & DecileEDateField & " As dt3 FROM " & DecileTableName & " WHERE " & DecileSettingIDField & "=" & Cid & " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & " ORDER BY " & DecileDateField & " DESC"
            Case "50", "51"
                SQL = "SELECT " & DecileDateField & " As dt1, " & DecileSDateField & " As dt2, " & DecileEDateField & " As dt3 FROM " & DecileTableName & " WHERE " & DecileSettingIDField & "=" & Cid & " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & " ORDER BY " & DecileDateField & " DESC"
        End Select

        dbConnection = Nothing
        If FileType = "40" Then
            dbConnection = New OdbcConnection(setConnectionString)
            dbCommand = New OdbcCommand
        Else
            dbConnection = New OleDbConnection(setConnectionString)
            dbCommand = New OleDbCommand
        End If

        Try
            dbConnection.Open()

            dbCommand.Connection = dbConnection
            dbCommand.CommandText = SQL

            dbReader = dbCommand.ExecuteReader()

            ' Existing items are cleared first, so the list shows only what this query returned.
            ListView1.Items.Clear()
            While dbReader.Read()
                ' Each column is read into a DateTime and passed through a yyyy/MM/dd string,
                ' which drops any time of day before the value is shown.
                DecileDate = dbReader("dt1")
                DecileDate = DecileDate.ToString("yyyy/MM/dd")

                DecileSDate = dbReader("dt2")
                DecileSDate = DecileSDate.ToString("yyyy/MM/dd")

                DecileEDate = dbReader("dt3")
                DecileEDate = DecileEDate.ToString("yyyy/MM/dd")

                ' The row holds run date, period start and period end in that order.
                rec = New String() {DecileDate, DecileSDate, DecileEDate}
                ListView1.Items.Add(New ListViewItem(rec))
            End While
            dbReader.Close()

        Catch ex As Exception

        Finally
            ' Any error while opening or reading is caught silently, so the dialog still opens
            ' with whatever rows were added; this guard then closes the connection if one was
            ' created.
            If dbConnection IsNot Nothing Then
                dbConnection.Close()
            End If
        End Try
    End Sub

End Class
