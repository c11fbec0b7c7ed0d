''' <summary>
''' A dialog that lists the stored decile periods for the current setting and hands back the chosen
''' period through the shared dtStartDate and dtEndDate. On load it builds a grouped query on the
''' decile table, filtered by Cid. It runs the query over ODBC when FileType is "40" and over OLE DB
''' otherwise, then fills ListView1 with start and end date pairs, newest first by DecileDateField.
''' OK copies both columns of the selected row and closes the dialog. Cancel closes it without
''' assigning either date.
''' </summary>
Public Class DialogChartDecile

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Try
            ' With no row selected, an error is shown and the dialog stays open, so the caller's
            ' dates are untouched.
            If ListView1.SelectedItems.Count > 0 Then
                ' Column 0 holds the start date and sub-item 1 the end date, both as text written
                ' by the load routine.
                dtStartDate = ListView1.SelectedItems.Item(0).Text
                dtEndDate = ListView1.SelectedItems.Item(0).SubItems(1).Text
            Else
                MessageBox.Show("出力対象期間を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChartDecileCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartDecileCancelButton.Click

        Me.Close()

    End Sub

    Private Sub DialogChartDecile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strSQLstring As String = ""

        Dim Con1 As System.Data.Common.DbConnection = Nothing
        Dim Com1 As System.Data.Common.DbCommand

        Select Case FileType
            ' FileType is compared as a string. Types 0 and 1 bracket the table name and end with
            ' a semicolon, while the other branches differ only in that. If FileType matches no
            ' case, strSQLstring stays empty.
            Case CStr(0), CStr(1)
                ' Grouping on all three date fields collapses duplicate rows into one entry per
                ' period. dt1 only drives the grouping and order and is never read.
                strSQLstring = "SELECT " + DecileDateField + " As dt1, " + DecileSDateField + " As dt2, " + DecileEDateField + " As dt3 FROM [" + DecileTableName + "] WHERE " _
                    + DecileSettingIDField + "=" + CStr(Cid) + " GROUP BY " + DecileDateField + ", " + DecileSDateField + ", " + DecileEDateField _
                    + " ORDER BY " + DecileDateField + " DESC;"
            Case CStr(20), CStr(21)
                strSQLstring = "SELECT " + DecileDateField + " As dt1, " + DecileSDateField + " As dt2, " + DecileEDateField + " As dt3 FROM " + DecileTableName + " WHERE " _
                    + DecileSettingIDField + "=" + CStr(Cid) + " GROUP BY " + DecileDateField + ", " + DecileSDateField + ", " + DecileEDateField _
                    + " ORDER BY " + DecileDateField + " DESC"
            Case CStr(30)
                strSQLstring = "SELECT " + DecileDateField + " As dt1, " + DecileSDateField + " As dt2, " + DecileEDateField + " As dt3 FROM " + DecileTableName + " WHERE " _
                    + DecileSettingIDField + "=" + CStr(Cid) + " GROUP BY " + DecileDateField + ", " + DecileSDateField + ", " + DecileEDateField _
                    + " ORDER BY " + DecileDateField + " DESC"
            Case CStr(40)
                strSQLstring = "SELECT " + DecileDateField + " As dt1, " + DecileSDateField + " As dt2, " + DecileEDateField + " As dt3 FROM " + DecileTableName + " WHERE " _
                    + DecileSettingIDField + "=" + CStr(Cid) + " GROUP BY " + DecileDateField + ", " + DecileSDateField + ", " + DecileEDateField _
                    + " ORDER BY " + DecileDateField + " DESC"
        End Select

        If FileType = CStr(40) Then
            ' FileType "40" is the only case that uses the ODBC provider classes.
            Con1 = New System.Data.Odbc.OdbcConnection(setConnectionString())
            Com1 = New System.Data.Odbc.OdbcCommand
        Else
            Con1 = New System.Data.OleDb.OleDbConnection(setConnectionString())
            Com1 = New System.Data.OleDb.OleDbCommand
        End If

        Try
            Con1.Open()
            Com1.Connection = Con1
            Com1.CommandText = strSQLstring
            Dim DR1 As System.Data.Common.DbDataReader = Com1.ExecuteReader()
            Dim saItems As String()
            ListView1.Items.Clear()

            Dim dtDecile As Date
            Dim dtEndDecile As Date
            While DR1.Read()
                dtDecile = DR1("dt2")
                ' Formatting to a string and assigning it back to a Date drops any time of day
                ' from the start date.
                dtDecile = dtDecile.ToString("yyyy/MM/dd")

                dtEndDecile = DR1("dt3")
                dtEndDecile = dtEndDecile.ToString("yyyy/MM/dd")
                ' Assigning the Date values into a String array converts each one implicitly,
                ' giving the two list columns.
                saItems = {dtDecile, dtEndDecile}
                ListView1.Items.Add(New System.Windows.Forms.ListViewItem(saItems))
            End While

            DR1.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally closes the connection even when the query or the read throws.
            If Not (Con1 Is Nothing) Then
                Con1.Close()
            End If
        End Try

    End Sub
End Class
