' Exports a stored analysis result, either RFM codes or a decile range, from the database into a
' CSV file, or only loads it for display. It first checks that an analysis setting is selected and
' enabled, then picks the output kind from a message box or dialog. Those dialogs leave their
' choices in shared variables (dtmOutputDate, dtmOutputDateS, dtmOutputDateE), and the query
' builder reads them afterwards, so the dialogs must run first. Together with the code flags in b,
' the setting id Cid and the dialect in FileType, they decide the SELECT text. The rows are filled
' into dtSetResult and handed to ExportCSV.
Imports System.Data.Common
Imports ObvoMex.Module1
Imports ObvoMex.Module2
Imports ObvoMex.Module3
Imports System.IO

Partial Class TopMain
    Inherits System.Windows.Forms.Form

#Region "分析結果をCSV出力"
    ''' <summary>
    ''' Asks for the output type and date, then the target file. It builds a SELECT in the dialect
    ''' of FileType, fills the "Result" table of dtSetResult, and writes that table to the chosen
    ''' CSV file. With ViewOnly (閲覧表示, AnalysisListView) it stops after the fill, with no file
    ''' dialog.
    ''' </summary>
    Private Sub AnalysisListExport(Optional ByVal ViewOnly As Boolean = False)
        ' Set from the save dialog's FileName; with ViewOnly the dialog is never shown, so this
        ' holds only the suggested name and is not used.
        Dim CsvFile As String
        ' i, j and k run from 1 to 5 and are the last, middle and first digits of an RFM code, so
        ' Byte covers their range.
        Dim i As Byte
        Dim j As Byte
        Dim k As Byte
        ' Chooses the output: 0 for the RFM result and 1 for the decile result, from the message
        ' box or from the tab chosen in DialogOutput. The file name and the query follow it.
        Dim l As Short
        Dim SaveFileDialog1 As SaveFileDialog
        ' Three-digit code made by concatenating k, j and i; for example k=2, j=3, i=1 gives
        ' "231", and the loops visit every code from "111" to "555".
        Dim stCode As String
        ' Set below by the branch that matches l, the chosen date and FileType.
        Dim ResSelectSQL As String = ""

        ' The setting name is also the prefix of the suggested file name.
        If SelectRule.Text = "" Then
            MessageBox.Show("分析設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A state of 0 means that analysis is disabled, so at least one of the two must be enabled
        ' for there to be anything to export.
        If StateRFM = 0 And StateDecile = 0 Then
            MessageBox.Show("分析設定でRFM分析・デシル分析が共に無効になっています。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' With only RFM enabled, no date dialog is shown and the "0:00:00" date later selects the
        ' undated query on the main table.
        If OutputFlag = 1 And StateDecile = 0 Then
            dtmOutputDate = "0:00:00"
            l = 0
        ElseIf OutputFlag = 1 And StateDecile = 1 Then
            ' Yes goes to RFM with no date; No shows the decile dialog, and l becomes 1 once that
            ' dialog returns.
            If MessageBox.Show("RFM分析結果を表示する場合は、[はい(Y)]を" & vbCrLf & _
                "デシル分析結果を表示する場合は、[いいえ(N)]を" & vbCrLf & _
                "クリックしてください。", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                dtmOutputDate = "0:00:00"
                l = 0
            Else
                DialogOutputDecile.ShowDialog()
                l = 1
            End If
        Else
            ' The start date is reset first so that closing DialogOutput without a choice leaves
            ' the "0:00:00" marker that the check below tests.
            dtmOutputDateS = "0:00:00"
            DialogOutput.ShowDialog()
            ' If DialogOutput leaves the date of the chosen tab at "0:00:00", no date was chosen and
            ' nothing is exported.
            l = DialogOutput.TabControl1.SelectedIndex
            If (l = 0 And dtmOutputDate = "0:00:00") Or (l = 1 And dtmOutputDateS = "0:00:00") Then Exit Sub
        End If

        ' The wait cursor stays on while the dialog is open and the query runs; it is reset only
        ' after a completed export.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        SaveFileDialog1 = New SaveFileDialog()
        SaveFileDialog1.Title = "CSV形式エクスポートファイルの保存"

        ' The suggested name is the setting name, today's date as eight digits (yyyyMMdd), then
        ' R.csv for RFM or D.csv for decile.
        If l = 0 Then
            SaveFileDialog1.FileName = SelectRule.Text & Now.ToString("yyyyMMdd") & "R.csv"
        ElseIf l = 1 Then
            SaveFileDialog1.FileName = SelectRule.Text & Now.ToString("yyyyMMdd") & "D.csv"
        End If

        SaveFileDialog1.Filter = "テキスト ファイル|*.txt;*.csv|すべてのファイル|*.*"
        ' FilterIndex is 1-based, so 2 preselects the all-files filter.
        SaveFileDialog1.FilterIndex = 2
        ' Restores the process's current directory after the dialog closes.
        SaveFileDialog1.RestoreDirectory = True

        Dim tmpq As String

        ' OrElse skips the dialog entirely when ViewOnly is True.
        If ViewOnly OrElse SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            CsvFile = SaveFileDialog1.FileName

            ' Collects one equality condition per selected RFM code, joined with OR.
            tmpq = ""

            If l = 0 Then

                ' The "0:00:00" marker means no analysis date, so the main table is filtered on
                ' its own code column; any other date joins the RFM table at that date.
                If dtmOutputDate = "0:00:00" Then

                    ' Only codes whose flag in b is 1 are added; if b("111") and b("112") are 1
                    ' and FileType is "0", tmpq becomes the RFMField name in brackets =111 OR the
                    ' same =112.
                    For k = 1 To 5
                        For j = 1 To 5
                            For i = 1 To 5

                                stCode = k & j & i

                                If b(stCode) = 1 Then

                                    ' Codes are written as unquoted numbers. Only types "0", "1",
                                    ' "20" and "21" put brackets around the column name; the other
                                    ' types leave it bare.
                                    Select Case FileType
                                        Case "0", "1", "20", "21"

                                            If tmpq = "" Then
                                                tmpq = "[" & RFMField & "]=" & stCode
                                            Else
                                                tmpq = tmpq & " OR [" & RFMField & "]=" & stCode
                                            End If

                                        Case "30"

                                            If tmpq = "" Then
                                                tmpq = RFMField & "=" & stCode
                                            Else
                                                tmpq = tmpq & " OR " & RFMField & "=" & stCode
                                            End If

                                        Case "40", "41"

                                            If tmpq = "" Then
                                                tmpq = RFMField & "=" & stCode
                                            Else
                                                tmpq = tmpq & " OR " & RFMField & "=" & stCode
                                            End If

                                        Case "50", "51"

                                            If tmpq = "" Then
                                                tmpq = RFMField & "=" & stCode
                                            Else
                                                tmpq = tmpq & " OR " & RFMField & "=" & stCode
                                            End If

                                    End Select

                                End If

                            Next i
                        Next j
                    Next k

                    ' When no code is selected, tmpq stays empty and the whole main table is
                    ' returned without a WHERE clause.
                    Select Case FileType
                        Case "0", "1"

                            If tmpq = "" Then
                                ResSelectSQL = "SELECT * FROM [" & Trim(MainTableName) & "];"
                            Else
                                ResSelectSQL = "SELECT * FROM [" & Trim(MainTableName) & "] WHERE " & tmpq & ";"
                            End If

                        Case "20", "21"

                            If tmpq = "" Then
                                ResSelectSQL = "SELECT * FROM [" & Trim(MainTableName) & "];"
                            Else
                                ResSelectSQL = "SELECT * FROM [" & Trim(MainTableName) & "] WHERE " & tmpq & ";"
                            End If

                        ' For types "30", "40", "41", "50" and "51", a query with a WHERE clause
                        ' has no trailing semicolon.
                        Case "30"

                            If tmpq = "" Then
                                ResSelectSQL = "SELECT * FROM " & Trim(MainTableName) & ";"
                            Else
                                ResSelectSQL = "SELECT * FROM " & Trim(MainTableName) & " WHERE " & tmpq
                            End If

                        Case "40", "41"

                            If tmpq = "" Then
                                ResSelectSQL = "SELECT * FROM " & Trim(MainTableName) & ";"
                            Else
                                ResSelectSQL = "SELECT * FROM " & Trim(MainTableName) & " WHERE " & tmpq
                            End If

                        Case "50", "51"

                            If tmpq = "" Then
                                ResSelectSQL = "SELECT * FROM " & Trim(MainTableName) & ";"
                            Else
                                ResSelectSQL = "SELECT * FROM " & Trim(MainTableName) & " WHERE " & tmpq
                            End If
                    End Select

                Else

                    ' Same 125-code scan, but here the column is qualified with RFMTableName and
                    ' RFMField2 is used, because the query below joins two tables.
                    For k = 1 To 5
                        For j = 1 To 5
                            For i = 1 To 5

                                stCode = k & j & i

                                If b(stCode) = 1 Then

                                    If tmpq = "" Then
                                        tmpq = RFMTableName & "." & RFMField2 & "=" & stCode
                                    Else
                                        tmpq = tmpq & " OR " & RFMTableName & "." & RFMField2 & "=" & stCode
                                    End If

                                End If

                            Next i
                        Next j
                    Next k

                    ' Both forms join the main table to the RFM table on the link fields and
                    ' filter on the chosen date and the setting id Cid.
                    Select Case FileType
                        Case "0", "1"

                            If tmpq = "" Then
                                ' With no code selected, the code column is limited to values
                                ' above 110 instead of to a list; 111, the lowest code, is the
                                ' first value that passes.
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "=#" & dtmOutputDate & "# AND " & RFMTableName & "." & RFMField2 & "> 110 AND " & RFMSettingIDField & "=" & Cid & ";"
                            Else
                                ' The OR list is wrapped in parentheses so it binds inside the
                                ' ANDs; without them, "date AND id AND c1 OR c2" would also match
                                ' c2 rows of any date and setting.
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "=#" & dtmOutputDate & "# AND " & RFMSettingIDField & "=" & Cid & " AND (" & tmpq & ");"
                            End If

                        ' Types "0" and "1" delimit the date with # signs; from here on, every
                        ' type quotes it as a string.
                        Case "20", "21"

                            If tmpq = "" Then
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate & "' AND " & RFMTableName & "." & RFMField2 & "> 110 AND " & RFMSettingIDField & "=" & Cid & ";"
                            Else
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate & "' AND " & RFMSettingIDField & "=" & Cid & " AND (" & tmpq & ");"
                            End If

                        Case "30"

                            If tmpq = "" Then
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate & "' AND " & RFMTableName & "." & RFMField2 & "> 110 AND " & RFMSettingIDField & "=" & Cid
                            Else
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate & "' AND " & RFMSettingIDField & "=" & Cid & " AND (" & tmpq & ")"
                            End If

                        Case "40", "41"

                            If tmpq = "" Then
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate & "' AND " & RFMTableName & "." & RFMField2 & "> 110 AND " & RFMSettingIDField & "=" & Cid
                            Else
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate & "' AND " & RFMSettingIDField & "=" & Cid & " AND (" & tmpq & ")"
                            End If

                        Case "50", "51"

                            If tmpq = "" Then
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate & "' AND " & RFMTableName & "." & RFMField2 & "> 110 AND " & RFMSettingIDField & "=" & Cid
                            Else
                                ResSelectSQL = "SELECT " & RFMTableName & "." & RFMField2 & "," & RFMTableName & "." & RFMDateField & "," & MainTableName & ".* FROM " & MainTableName & " INNER JOIN " & RFMTableName & " ON " & MainTableName & "." & MainLinkField & " = " & RFMTableName & "." & RFMLinkField & " WHERE " & RFMTableName & "." & RFMDateField & "='" & dtmOutputDate & "' AND " & RFMSettingIDField & "=" & Cid & " AND (" & tmpq & ")"
                            End If
                    End Select

                End If

            ElseIf DialogOutput.TabControl1.SelectedIndex = 1 Or l = 1 Then

                ' Reached whenever l is 1. The decile rows are selected by exact start date, exact
                ' end date and setting id, with the same date delimiters per FileType as the RFM
                ' queries.
                Select Case FileType
                    Case "0", "1"

                        ResSelectSQL = "SELECT * FROM " & DecileTableName & " WHERE " & DecileSDateField & "=#" & dtmOutputDateS & "# AND " & DecileEDateField & "=#" & dtmOutputDateE & "# AND " & DecileSettingIDField & "=" & Cid & ";"

                    Case "20", "21"

                        ResSelectSQL = "SELECT * FROM " & DecileTableName & " WHERE " & DecileSDateField & "='" & dtmOutputDateS & "' AND " & DecileEDateField & "='" & dtmOutputDateE & "' AND " & DecileSettingIDField & "=" & Cid & ";"

                    Case "30"

                        ResSelectSQL = "SELECT * FROM " & DecileTableName & " WHERE " & DecileSDateField & "='" & dtmOutputDateS & "' AND " & DecileEDateField & "='" & dtmOutputDateE & "' AND " & DecileSettingIDField & "=" & Cid & ";"

                    Case "40", "41"

                        ResSelectSQL = "SELECT * FROM " & DecileTableName & " WHERE " & DecileSDateField & "='" & dtmOutputDateS & "' AND " & DecileEDateField & "='" & dtmOutputDateE & "' AND " & DecileSettingIDField & "=" & Cid & ";"

                    Case "50", "51"

                        ResSelectSQL = "SELECT * FROM " & DecileTableName & " WHERE " & DecileSDateField & "='" & dtmOutputDateS & "' AND " & DecileEDateField & "='" & dtmOutputDateE & "' AND " & DecileSettingIDField & "=" & Cid & ";"
                End Select

            End If

            ' Both variables use the common base types, so the code after this works the same for
            ' the OleDb and ODBC providers.
            Dim Connection As Common.DbConnection = Nothing
            Dim DataAdapter As Common.DbDataAdapter
            ' Dropping the tables stops the rows and columns of an earlier export (RFM or decile)
            ' from being mixed into this one.
            dtSetResult.Tables.Clear()

            ' Only FileType "40" uses ODBC; "41" and every other type use OleDb. Both take the
            ' same setConnectionString result.
            If Not FileType = "40" Then
                Connection = New System.Data.OleDb.OleDbConnection(setConnectionString())
                DataAdapter = New System.Data.OleDb.OleDbDataAdapter(ResSelectSQL, CType(Connection, System.Data.OleDb.OleDbConnection))
            Else
                Connection = New System.Data.Odbc.OdbcConnection(setConnectionString())
                DataAdapter = New System.Data.Odbc.OdbcDataAdapter(ResSelectSQL, CType(Connection, System.Data.Odbc.OdbcConnection))
            End If

            Connection.Open()
            ' Creates the "Result" table again in the emptied DataSet, with the columns the query
            ' returns.
            DataAdapter.Fill(dtSetResult, "Result")
            ' 閲覧表示（AnalysisListView）はここまで
            If ViewOnly Then Exit Sub

            ' The old file is removed only now that the query has run, so the export starts from an
            ' empty file. File.Delete does not throw when the path does not exist.
            File.Delete(CsvFile)
            'CSV出力
            ExportCSV(dtSetResult, "Result", CsvFile)

        Else
            ' Cancelling the save dialog clears stFileName and ends before any query runs.
            stFileName = ""
            Exit Sub
        End If

        ' Reached only after a completed export; the ViewOnly and cancel paths leave earlier.
        SaveFileDialog1.Dispose()

        Windows.Forms.Cursor.Current = Cursors.Default
        MessageBox.Show("エクスポートが終了しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
#End Region

End Class
