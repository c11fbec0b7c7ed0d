''' <summary>
''' A dialog that lets the user pick one RFM analysis date or one decile analysis period, and hands
''' the choice back through shared variables. At load, DialogChart_Load picks the starting tab from
''' StateRFM and OutPutTabMode. It then runs two queries filtered by Cid, choosing the SQL text by
''' FileType and ODBC or OLE DB by FileType. The results fill ListView1 with dates and ListView2
''' with start and end pairs. OKButton_Click, or a double-click on ListView1, stores the selection
''' in dtmChartDate or in dtStartDate and dtEndDate and then closes. Cancel closes without touching
''' them, and load errors are swallowed, leaving a list empty.
''' </summary>
Public Class DialogChart


    ''' <summary>
    ''' Closes without writing dtmChartDate, dtStartDate or dtEndDate, so the caller sees whatever
    ''' values they held before.
    ''' </summary>
    Private Sub ChartCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartCancelButton.Click
        Try
            Me.Close()
        Catch ex As Exception
        End Try

    End Sub
    Private Sub DeleteRuleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim iRecord As Short
        Dim iCount As Short
        Try
            ' With nothing selected, Item(0) throws here and the empty Catch ends the handler
            ' silently, so the message below is reached only for a selected item whose text is
            ' empty.
            targetRule = ListView1.SelectedItems.Item(0).Text
            If targetRule = "" Then
                MessageBox.Show("削除する設定をリストから選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If MessageBox.Show("選択した設定を削除してよろしいですか?", _AssemblyName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            For iRecord = 0 To RuleCount
            Next
            ' Arrange_Delete receives iRecord as the empty loop leaves it, which is one past
            ' RuleCount, and its result goes to iCount.
            iCount = Arrange_Delete(iRecord)
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DialogChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As System.Data.Common.DbConnection = Nothing
        Dim cmd As System.Data.Common.DbCommand
        Dim SQLtext As String
        SQLtext = ""
        Dim datareader As System.Data.Common.DbDataReader
        Dim dt As DateTime


        ' StateRFM = 1 opens the RFM date tab (0) and any other value opens the decile tab (1).
        ' OutPutTabMode = 1 then overrides this, so StateRFM = 2 with OutPutTabMode = 1 still
        ' shows tab 0.
        If StateRFM = 1 Then
            TabControl1.SelectedIndex = 0
        Else
            TabControl1.SelectedIndex = 1
        End If

        If OutPutTabMode = 1 Then
            TabControl1.SelectedIndex = 0
        End If
            '-----------------------------------------------------------------------------------------------------------
            ' RFM分析日付の取得
            '-----------------------------------------------------------------------------------------------------------

            Select Case FileType
                ' FileType is compared as a string. Types 0 and 1 bracket the table name and end
                ' in a semicolon. Grouping on date and setting ID with HAVING on Cid yields one
                ' row per distinct date of that setting. An unlisted FileType leaves SQLtext
                ' empty, so ExecuteReader fails and ListView1 stays unfilled.
                Case CStr(0), CStr(1)
                SQLtext = "SELECT " + RFMDateField + " As RFMDate FROM [" & Trim(RFMTableName) & "] GROUP BY " & RFMDateField & ", " & RFMSettingIDField & " HAVING " & RFMSettingIDField & "=" & Cid & ";"
                Case CStr(20), CStr(21)
                SQLtext = "SELECT " + RFMDateField + " As RFMDate FROM " & Trim(RFMTableName) & " GROUP BY " & RFMDateField & ", " & RFMSettingIDField & " HAVING " & RFMSettingIDField & "=" & Cid
                Case CStr(30)
                SQLtext = "SELECT " + RFMDateField + " As RFMDate FROM " & RFMTableName & " GROUP BY " & RFMDateField & ", " & RFMSettingIDField & " HAVING " & RFMSettingIDField & "=" & Cid
                Case CStr(40), CStr(41)
                SQLtext = "SELECT " + RFMDateField + " As RFMDate FROM " & RFMTableName & " GROUP BY " & RFMDateField & ", " & RFMSettingIDField & " HAVING " & RFMSettingIDField & "=" & Cid
                Case CStr(50), CStr(51)
                SQLtext = "SELECT " + RFMDateField + " As RFMDate FROM " & RFMTableName & " GROUP BY " & RFMDateField & ", " & RFMSettingIDField & " HAVING " & RFMSettingIDField & "=" & Cid
            End Select

            ' 接続先の選択
            If FileType = CStr(40) Then
                ' Only FileType "40" uses ODBC. Every other value, including "41", goes through
                ' OLE DB.
                cn = New System.Data.Odbc.OdbcConnection(setConnectionString())
                cmd = New System.Data.Odbc.OdbcCommand()
            Else
                cn = New System.Data.OleDb.OleDbConnection(setConnectionString())
                cmd = New System.Data.OleDb.OleDbCommand()
            End If

            Try
                ' 接続
                cn.Open()

                ' データセット作成
                cmd.Connection = cn
                cmd.CommandText = SQLtext
                datareader = cmd.ExecuteReader
                ListView1.Items.Clear()
                While datareader.Read()
                    dt = datareader.Item("RFMDate")
                    ' Assigning the formatted string back to a DateTime converts it again,
                    ' dropping any time of day. CStr below then renders the date in the current
                    ' culture's format.
                    dt = dt.ToString("yyyy/MM/dd")
                    ListView1.Items.Add(New ListViewItem(CStr(dt)))
                End While
                datareader.Close()
            Catch ex As Exception
            Finally
                ' The connection is closed even when the query throws. The reader is closed only
                ' on the success path above.
                If cn IsNot Nothing Then
                    cn.Close()
                End If
            End Try

        '-----------------------------------------------------------------------------------------------------------
        ' デシル分析期間の取得
        '-----------------------------------------------------------------------------------------------------------
        Dim T As String()
        Dim dt2, dt3 As Date
        Select Case FileType
            Case CStr(0), CStr(1)
                ' Unlike the RFM query, the Cid filter is a WHERE before grouping. Each distinct
                ' (decile date, start, end) row comes back once, newest decile date first, which
                ' sets the order shown in ListView2.
                SQLtext = "SELECT " + DecileDateField + " As dt1, " + DecileSDateField + " As dt2, " + DecileEDateField + " As dt3 FROM [" & DecileTableName & "] WHERE " + DecileSettingIDField + "=" & Cid & " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & " ORDER BY " & DecileDateField & " DESC;"
            Case CStr(20), CStr(21)
                SQLtext = "SELECT " + DecileDateField + " As dt1, " + DecileSDateField + " As dt2, " + DecileEDateField + " As dt3 FROM " & DecileTableName & " WHERE " + DecileSettingIDField + "=" & Cid & " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & " ORDER BY " & DecileDateField & " DESC"
            Case CStr(30)
                SQLtext = "SELECT " + DecileDateField + " As dt1, " + DecileSDateField + " As dt2, " + DecileEDateField + " As dt3 FROM " & DecileTableName & " WHERE " + DecileSettingIDField + "=" & Cid & " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & " ORDER BY " & DecileDateField & " DESC"
            Case CStr(40), CStr(41), CStr(50), CStr(51)
                SQLtext = "SELECT " + DecileDateField + " As dt1, " + DecileSDateField + " As dt2, " + DecileEDateField + " As dt3 FROM " & DecileTableName & " WHERE " + DecileSettingIDField + "=" & Cid & " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField & " ORDER BY " & DecileDateField & " DESC"
        End Select

        ' 接続先の選択
        If FileType = CStr(40) Then
            ' A fresh connection and command are created for the second query, replacing the ones
            ' closed after the first.
            cn = New System.Data.Odbc.OdbcConnection(setConnectionString())
            cmd = New System.Data.Odbc.OdbcCommand()
        Else
            cn = New System.Data.OleDb.OleDbConnection(setConnectionString())
            cmd = New System.Data.OleDb.OleDbCommand()
        End If

        Try
            ' 接続
            cn.Open()

            ' データセット作成
            cmd.Connection = cn
            cmd.CommandText = SQLtext
            datareader = cmd.ExecuteReader
            ListView2.Items.Clear()
            While datareader.Read()
                dt2 = datareader.Item("dt2")
                dt2 = dt2.ToString("yyyy/MM/dd")
                dt3 = datareader.Item("dt3")
                dt3 = dt3.ToString("yyyy/MM/dd")
                ' The two-element array makes the start date the item text and the end date
                ' SubItems(1), the positions OKButton_Click reads back.
                T = New String() {CStr(dt2), CStr(dt3)}
                ListView2.Items.Add(New ListViewItem(T))
            End While
            datareader.Close()
        Catch ex As Exception
        Finally
            If cn IsNot Nothing Then
                cn.Close()
            End If
        End Try


    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Only the visible tab's list is read: tab 0 sets dtmChartDate, while tab 1 sets
        ' dtStartDate and dtEndDate. Without a selection, the error message keeps the dialog open.
        If TabControl1.SelectedIndex = 0 Then
            Try
                If Me.ListView1.SelectedItems.Count > 0 Then
                    dtmChartDate = CStr(ListView1.SelectedItems.Item(0).Text)
                Else
                    MessageBox.Show("出力対象期間を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Me.Close()
            Catch ex As Exception
            End Try
        ElseIf TabControl1.SelectedIndex = 1 Then
            Try
                If Me.ListView2.SelectedItems.Count > 0 Then
                    dtStartDate = CStr(ListView2.SelectedItems.Item(0).Text)
                    dtEndDate = CStr(ListView2.SelectedItems.Item(0).SubItems(1).Text)
                Else
                    MessageBox.Show("出力対象期間を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Me.Close()
            Catch ex As Exception
            End Try

        End If
    End Sub

    ''' <summary>
    ''' No selection check is made here; a double-click with nothing selected throws at Item(0), the
    ''' Catch swallows it, and the dialog stays open. ListView2 has no such shortcut.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Try
            dtmChartDate = CStr(ListView1.SelectedItems.Item(0).Text)
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub
End Class
