' Lists the output periods stored in a database and records the one the user picks in shared
' variables. On load, it chooses the starting tab from StateRFM and OutPutTabMode. For each
' enabled kind it then builds a grouped SQL query filtered by Cid and runs it over ODBC or OLE DB,
' chosen by FileType. RFM results go into ListView1 as single dates, and decile results go into
' ListView2 as start/end pairs. The Selecting handler blocks tabs whose state flag is 0, and OK or
' double-click copies the selected text into dtmOutputDate or dtmOutputDateS/E before closing,
' while every close resets OutPutTabMode to 0.
Imports System.Data.Common

Public Class DialogOutput
    Private Sub OutputCancelButton_Click(sender As Object, e As EventArgs) Handles OutputCancelButton.Click
        Try
            ' Cancel overwrites dtmOutputDate with "0:00:00" instead of leaving any earlier
            ' selection in place.
            dtmOutputDate = "0:00:00"
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub DialogOutput_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Runs however the form closes, so a tab lock set through OutPutTabMode = 1 lasts for this
        ' showing only.
        OutPutTabMode = 0
    End Sub
    Private Sub DialogOutput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sqlStr As String = ""
        Dim cnMain As DbConnection = Nothing
        Dim cmMain As DbCommand

        ' With RFM off, the dialog starts on the decile tab, but OutPutTabMode = 1 then forces tab
        ' 0 regardless of StateRFM.
        If StateRFM = 1 Then
            TabControl1.SelectedIndex = 0
        Else
            TabControl1.SelectedIndex = 1
        End If

        If OutPutTabMode = 1 Then
            TabControl1.SelectedIndex = 0
        End If

        If StateRFM = 1 Then

            ' The variants differ only in bracketing of the table name and a trailing semicolon;
            ' only types 0 and 1 bracket and trim it, and a FileType outside these cases leaves
            ' sqlStr unset.
            Select Case FileType
                Case 0, 1
                    ' Grouping on date and setting ID with HAVING on the ID gives one row per
                    ' distinct date for setting Cid; there is no ORDER BY, so the list order is
                    ' whatever the database returns.
                    sqlStr = "SELECT " & RFMDateField & " As RFMDate" &
                            " FROM [" & Trim(RFMTableName) & "]" &
                            " GROUP BY " & RFMDateField & ", " & RFMSettingIDField &
                            " HAVING " & RFMSettingIDField & "=" & Cid & ";"
                Case 20, 21
                    sqlStr = "SELECT " & RFMDateField & " As RFMDate" &
                            " FROM [" & Trim(RFMTableName) & "]" &
                            " GROUP BY " & RFMDateField & ", " & RFMSettingIDField &
                            " HAVING " & RFMSettingIDField & "=" & Cid
                Case 30
                    sqlStr = "SELECT " & RFMDateField & " As RFMDate" &
                            " FROM " & RFMTableName &
                            " GROUP BY " & RFMDateField & ", " & RFMSettingIDField &
                            " HAVING " & RFMSettingIDField & "=" & Cid
                Case 40, 41
                    sqlStr = "SELECT " & RFMDateField & " As RFMDate" &
                            " FROM " & RFMTableName &
                            " GROUP BY " & RFMDateField & ", " & RFMSettingIDField &
                            " HAVING " & RFMSettingIDField & "=" & Cid
                Case 50, 51
                    sqlStr = "SELECT " & RFMDateField & " As RFMDate" &
                            " FROM " & RFMTableName &
                            " GROUP BY " & RFMDateField & ", " & RFMSettingIDField &
                            " HAVING " & RFMSettingIDField & "=" & Cid
            End Select

            ' Only FileType 40 goes through ODBC; every other type, 41 included, uses OLE DB with
            ' the same setConnectionString.
            If FileType = 40 Then
                cnMain = New Odbc.OdbcConnection(setConnectionString)
                cmMain = New Odbc.OdbcCommand
            Else
                cnMain = New OleDb.OleDbConnection(setConnectionString)
                cmMain = New OleDb.OleDbCommand
            End If

            Try
                cnMain.Open()

                cmMain.Connection = cnMain
                cmMain.CommandText = sqlStr
                Dim dr As DbDataReader = cmMain.ExecuteReader()

                ListView1.Items.Clear()

                ' A NULL or non-date value throws inside the loop. The catch below reports it, and
                ' only the rows read before it stay listed.
                Do While dr.Read
                    Dim myDate As Date
                    myDate = dr("RFMDate")
                    ' Formatting and assigning back to a Date drops any time of day, so CStr on
                    ' the next line yields just the date, in the current culture's short date
                    ' format.
                    myDate = myDate.ToString("yyyy/MM/dd")
                    ListView1.Items.Add(New ListViewItem(CStr(myDate)))
                Loop

                dr.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Closing in Finally releases the connection whether the read succeeded or the
                ' catch reported an error.
                If Not cnMain Is Nothing Then
                    cnMain.Close()
                End If
            End Try
        End If

        ' Runs independently of the RFM block and reuses its variables, so both lists can be
        ' filled in one load.
        If StateDecile = 1 Then

            Select Case FileType
                Case 0, 1
                    ' WHERE filters by Cid before grouping, and grouping on all three date fields
                    ' yields one row per distinct period, newest DecileDateField first.
                    sqlStr = "SELECT " & DecileDateField & " As dt1, " &
                            DecileSDateField & " As dt2, " &
                            DecileEDateField & " As dt3" &
                            " FROM [" & DecileTableName & "]" &
                            " WHERE " & DecileSettingIDField & "=" & Cid &
                            " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField &
                            " ORDER BY " & DecileDateField & " DESC;"
                Case 20, 21
                    sqlStr = "SELECT " & DecileDateField & " As dt1, " &
                            DecileSDateField & " As dt2, " &
                            DecileEDateField & " As dt3" &
                            " FROM " & DecileTableName &
                            " WHERE " & DecileSettingIDField & "=" & Cid &
                            " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField &
                            " ORDER BY " & DecileDateField & " DESC"
                Case 30
                    sqlStr = "SELECT " & DecileDateField & " As dt1, " &
                            DecileSDateField & " As dt2, " &
                            DecileEDateField & " As dt3" &
                            " FROM " & DecileTableName &
                            " WHERE " & DecileSettingIDField & "=" & Cid &
                            " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField &
                            " ORDER BY " & DecileDateField & " DESC"
                ' Types 40, 41, 50 and 51 share one unbracketed query here, unlike the RFM block,
                ' which gives 50 and 51 their own case.
                Case 40, 41, 50, 51
                    sqlStr = "SELECT " & DecileDateField & " As dt1, " &
                            DecileSDateField & " As dt2, " &
                            DecileEDateField & " As dt3" &
                            " FROM " & DecileTableName &
                            " WHERE " & DecileSettingIDField & "=" & Cid &
                            " GROUP BY " & DecileDateField & ", " & DecileSDateField & ", " & DecileEDateField &
                            " ORDER BY " & DecileDateField & " DESC"
            End Select

            If FileType = 40 Then
                cnMain = New Odbc.OdbcConnection(setConnectionString)
                cmMain = New Odbc.OdbcCommand
            Else
                cnMain = New OleDb.OleDbConnection(setConnectionString)
                cmMain = New OleDb.OleDbCommand
            End If


            Try
                cnMain.Open()

                cmMain.Connection = cnMain
                cmMain.CommandText = sqlStr
                Dim dr As DbDataReader = cmMain.ExecuteReader()

                ListView2.Items.Clear()

                Do While dr.Read
                    Dim myDate As Date
                    Dim myDate2 As Date
                    ' A VB array bound of 1 means two elements: the start date becomes the item
                    ' text and the end date its first subitem.
                    Dim lvs(1) As String

                    myDate = dr("dt2")
                    myDate = myDate.ToString("yyyy/MM/dd")

                    myDate2 = dr("dt3")
                    myDate2 = myDate2.ToString("yyyy/MM/dd")

                    ' Assigning a Date to a String element converts it through the current
                    ' culture, the same text the OK handler later copies out.
                    lvs(0) = myDate
                    lvs(1) = myDate2
                    Dim itmx As New ListViewItem(lvs)
                    ListView2.Items.Add(itmx)
                Loop

                dr.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If Not cnMain Is Nothing Then
                    cnMain.Close()
                End If
            End Try
        End If
    End Sub

    Private Sub TabControl1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Selecting
        ' Checks run in order and a later one can override an earlier one. Example: with both
        ' flags 1 and OutPutTabMode 1, selecting tab 1 is first allowed by the decile check, then
        ' cancelled by the mode check, so that check must stay last.
        Dim index As Integer = e.TabPageIndex

        If StateRFM = 0 Then
            If index = 0 Then
                e.Cancel = True
            End If
        Else
            If index = 0 Then
                e.Cancel = False
            End If
        End If

        If StateDecile = 0 Then
            If index = 1 Then
                e.Cancel = True
            End If
        Else
            If index = 1 Then
                e.Cancel = False
            End If
        End If

        If OutPutTabMode = 1 Then
            If index = 1 Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' OK reads the list on the current tab; with nothing selected it shows an error and returns,
    ''' keeping the dialog open.
    ''' </summary>
    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        If TabControl1.SelectedIndex = 0 Then
            Try
                If ListView1.SelectedItems.Count > 0 Then
                    ' The text copied is the culture-formatted date shown in the list, not the raw
                    ' database value.
                    dtmOutputDate = ListView1.SelectedItems.Item(0).Text
                Else
                    MessageBox.Show("出力対象期間を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Me.Close()
            Catch ex As Exception
            End Try
        ElseIf TabControl1.SelectedIndex = 1 Then
            Try
                If ListView2.SelectedItems.Count > 0 Then
                    dtmOutputDateS = ListView2.SelectedItems.Item(0).Text
                    ' SubItems(0) is the item's own text, so SubItems(1) is the end date added
                    ' from lvs(1) during load.
                    dtmOutputDateE = ListView2.SelectedItems.Item(0).SubItems(1).Text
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
    ''' Only ListView1 accepts a double-click; a decile period must be confirmed with OK.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        Try
            If ListView1.SelectedItems.Count > 0 Then
                dtmOutputDate = ListView1.SelectedItems.Item(0).Text
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
