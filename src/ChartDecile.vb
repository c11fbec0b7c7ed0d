' Shows a chart and grid of the composition ratio for each decile zone, and exports the same rows
' to CSV. Both the form load and the CSV menu build the same query from shared module values
' (table and field names, start and end dates, setting ID), fill the shared DataSet dtSetD1, then
' bind it or write it out. The load path draws the chart from whatever columns come back. The
' export path refills dtSetD1, so the grid bound to that table shows the re-fetched rows.
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.Odbc

Public Class ChartDecile

    ''' <summary>
    ''' Shared by the load and export handlers; each one clears it and then fills the table named
    ''' "d1".
    ''' </summary>
    Dim dtSetD1 As New DataSet("d1")

    Private Sub ChartDecile_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim strSQL As String = ""
        Dim dtAD1 As DbDataAdapter

        Dim objCon1 As DbConnection = Nothing

        ' A FileType of "40" is the only value that uses ODBC, while 41 falls to OLE DB even
        ' though both are Oracle cases below.
        If FileType = CStr(40) Then
            objCon1 = New OdbcConnection(setConnectionString)
        Else
            objCon1 = New OleDbConnection(setConnectionString)
        End If

        ' If the database cannot be opened, the handler returns before binding anything, so the
        ' grid and chart stay empty.
        Try
            objCon1.Open()
        Catch e1 As Exception
            MessageBox.Show("データベースを開くことが出来ません。データベースの状況を確認してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            objCon1 = Nothing
            Exit Sub
        End Try

        ' Access needs bracketed names and #-delimited dates; the other engines take quoted date
        ' literals and unbracketed names. Values are concatenated straight into the text, so
        ' dtStartDate and dtEndDate must format as literals the target engine accepts.
        Select Case FileType
            Case 0, 1        'Access
                strSQL = "SELECT [" & DecileZoneField & "], 構成比率 FROM [" & DecileTableName & "] WHERE " _
                            & DecileSDateField & "=#" & dtStartDate & "# AND " _
                            & DecileEDateField & "=#" & dtEndDate & "# AND " _
                            & DecileSettingIDField & "=" & Cid _
                                & " ORDER BY [" & DecileZoneField & "];"


            Case 20, 21  'MySQL
                strSQL = "SELECT " & DecileZoneField & ", 構成比率 FROM " & DecileTableName & " WHERE " _
                            & DecileSDateField & "='" & dtStartDate & "' AND " _
                            & DecileEDateField & "='" & dtEndDate & "' AND " _
                            & DecileSettingIDField & "=" & Cid _
                                & " ORDER BY " & DecileZoneField

            Case 30     'SQL SERVER
                strSQL = "SELECT " & DecileZoneField & ", 構成比率 FROM " & DecileTableName & " WHERE " _
                            & DecileSDateField & "='" & dtStartDate & "' AND " _
                            & DecileEDateField & "='" & dtEndDate & "' AND " _
                            & DecileSettingIDField & "=" & Cid _
                                & " ORDER BY " & DecileZoneField

            Case 40, 41  'Oracle
                strSQL = "SELECT " & DecileZoneField & ", 構成比率 FROM " & DecileTableName & " WHERE " _
                            & DecileSDateField & "='" & dtStartDate & "' AND " _
                            & DecileEDateField & "='" & dtEndDate & "' AND " _
                            & DecileSettingIDField & "=" & Cid _
                                & " ORDER BY " & DecileZoneField

            Case 50, 51  'FB
                strSQL = "SELECT " & DecileZoneField & ", 構成比率 FROM " & DecileTableName & " WHERE " _
                            & DecileSDateField & "='" & dtStartDate & "' AND " _
                            & DecileEDateField & "='" & dtEndDate & "' AND " _
                            & DecileSettingIDField & "=" & Cid _
                                & " ORDER BY " & DecileZoneField

        End Select

        ' Clearing first stops rows from an earlier fill being added to the rows from this query.
        dtSetD1.Clear()

        If FileType = CStr(40) Then
            dtAD1 = New OdbcDataAdapter(strSQL, objCon1)
        Else
            dtAD1 = New OleDbDataAdapter(strSQL, objCon1)
        End If

        ' The connection is disposed even when Fill throws, and the exception still propagates to
        ' the caller.
        Try
            dtAD1.Fill(dtSetD1, "d1")
        Finally
            objCon1.Dispose()
        End Try

        'SQLの結果を結びつけ
        DataGridView1.DataSource = dtSetD1.Tables("d1")
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        Dim s1 As String = String.Empty

        With Chart1

            ' Series are rebuilt from the current columns so that earlier bindings do not stack
            ' up.
            .Series.Clear()

            'データソース設定
            .DataSource = dtSetD1

            ' Titles.Add runs on each load, and only Titles(0) gets the font below.
            .Titles.Add("デシル区分 & 構成比率")

            'タイトルの大きさの設定
            .Titles(0).Font = New Font("Meiryo UI", 11, FontStyle.Regular)
            .ChartAreas(0).AxisX.TitleFont = New Font("Meiryo UI", 10, FontStyle.Regular)
            .ChartAreas(0).AxisY.TitleFont = New Font("Meiryo UI", 10, FontStyle.Regular)

            ' Column 0 is the zone field used for X, so the loop starts at 1. The query returns
            ' two columns, so one series named 構成比率 is created.
            For i As Integer = 1 To dtSetD1.Tables(0).Columns.Count - 1

                s1 = dtSetD1.Tables(0).Columns(i).ColumnName.ToString

                'デフォルト凡例の非表示
                .Legends(0).Enabled = False

                'シリーズ追加
                .Series.Add(s1)
                .Series(s1).ChartType = DataVisualization.Charting.SeriesChartType.Column

                'Ｘ軸、Ｙ軸に値をセット
                .Series(s1).XValueMember = dtSetD1.Tables(0).Columns(0).ColumnName.ToString
                ' Indexed X places the bars at 1, 2, 3 in row order rather than at the zone
                ' values, so the ORDER BY decides bar order.
                .Series(s1).IsXValueIndexed = True
                .Series(s1).YValueMembers = s1

            Next

            .ChartAreas(0).AxisX.Title = "デシル"
            ' An interval of 1 labels every bar, for example all ten deciles, instead of letting
            ' the axis skip labels.
            .ChartAreas(0).AxisX.Interval = 1
            .ChartAreas(0).AxisY.Title = "構成比"
            ' Stacked orientation draws the Y title one character per line, which suits the
            ' vertical Japanese text.
            .ChartAreas(0).AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Stacked

            'データバインド
            .DataBind()

        End With

    End Sub

    Private Sub mnuDecileCsv_Click(sender As System.Object, e As System.EventArgs) Handles mnuDecileCsv.Click
        Dim fname As String

        Dim strSQLa As String = ""
        Dim dtADa As DbDataAdapter
        Dim objCon As DbConnection

        ' The wait cursor is set before the dialog opens, and only the OK path restores it at the
        ' end.
        Cursor.Current = Cursors.WaitCursor

        '保存先ファイル名
        Dim sDialog As New SaveFileDialog()
        sDialog.Title = "CSV形式エクスポートファイルの保存"
        ' The suggested name is the selected rule text, then today as eight digits (yyyyMMdd),
        ' then "D.csv". For example, a rule "A" gives "A", eight digits, "D.csv".
        sDialog.FileName = TopMain.SelectRule.Text & Now.ToString("yyyyMMdd") & "D.csv"
        sDialog.Filter = "テキスト ファイル|*.txt;*.csv|すべてのファイル|*.*"
        ' FilterIndex is 1-based, so 2 preselects the all-files entry.
        sDialog.FilterIndex = 2
        sDialog.RestoreDirectory = True

        If sDialog.ShowDialog() = DialogResult.OK Then
            fname = sDialog.FileName

            ' The SQL is the same per-engine text as in the load handler, so a change to one must
            ' be copied to the other.
            Select Case FileType

                Case 0, 1        'Access
                    strSQLa = "SELECT [" & DecileZoneField & "], 構成比率 FROM [" & DecileTableName & "] WHERE " _
                                & DecileSDateField & "=#" & dtStartDate & "# AND " _
                                & DecileEDateField & "=#" & dtEndDate & "# AND " _
                                & DecileSettingIDField & "=" & Cid _
                                    & " ORDER BY [" & DecileZoneField & "];"

                Case 20, 21  'MySQL
                    strSQLa = "SELECT " & DecileZoneField & ", 構成比率 FROM " & DecileTableName & " WHERE " _
                                & DecileSDateField & "='" & dtStartDate & "' AND " _
                                & DecileEDateField & "='" & dtEndDate & "' AND " _
                                & DecileSettingIDField & "=" & Cid _
                                    & " ORDER BY " & DecileZoneField

                Case 30     'SQL SERVER
                    strSQLa = "SELECT " & DecileZoneField & ", 構成比率 FROM " & DecileTableName & " WHERE " _
                                & DecileSDateField & "='" & dtStartDate & "' AND " _
                                & DecileEDateField & "='" & dtEndDate & "' AND " _
                                & DecileSettingIDField & "=" & Cid _
                                    & " ORDER BY " & DecileZoneField

                Case 40, 41  'Oracle
                    strSQLa = "SELECT " & DecileZoneField & ", 構成比率 FROM " & DecileTableName & " WHERE " _
                                & DecileSDateField & "='" & dtStartDate & "' AND " _
                                & DecileEDateField & "='" & dtEndDate & "' AND " _
                                & DecileSettingIDField & "=" & Cid _
                                    & " ORDER BY " & DecileZoneField

                Case 50, 51  'FB
                    strSQLa = "SELECT " & DecileZoneField & ", 構成比率 FROM " & DecileTableName & " WHERE " _
                                & DecileSDateField & "='" & dtStartDate & "' AND " _
                                & DecileEDateField & "='" & dtEndDate & "' AND " _
                                & DecileSettingIDField & "=" & Cid _
                                    & " ORDER BY " & DecileZoneField

            End Select

            objCon = Nothing
            dtSetD1.Clear()

            ' The connection is built here unopened and opened inside the Try, so a failed open
            ' still reaches Dispose.
            If FileType = CStr(40) Then
                objCon = New OdbcConnection(setConnectionString)
                dtADa = New OdbcDataAdapter(strSQLa, objCon)

            Else
                objCon = New OleDbConnection(setConnectionString)
                dtADa = New OleDbDataAdapter(strSQLa, objCon)

            End If

            Try
                objCon.Open()
                dtADa.Fill(dtSetD1, "d1")

                ' Any existing file is removed once the query has run, so the export starts from
                ' an empty file.
                System.IO.File.Delete(fname)
                ' ExportCSV receives the DataSet and table name, not the grid, so it writes the
                ' freshly fetched rows.
                ExportCSV(dtSetD1, "d1", fname) 'CSV出力
            Finally
                objCon.Dispose()
            End Try

        Else
            ' On cancel, stFileName is cleared and the handler returns without showing the
            ' completion message.
            stFileName = ""
            sDialog.Dispose()
            Exit Sub
        End If

        sDialog.Dispose()

        Cursor.Current = Cursors.Default

        MessageBox.Show("エクスポートが終了しました。", _AssemblyName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Closing the form releases it without touching the database, because each handler disposes
    ''' its own connection.
    ''' </summary>
    Private Sub mnuExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

End Class
