' Lists the stored decile periods for setting Cid and lets the user pick one. On load, a query is
' built from the shared table and field names, with the SQL form chosen by FileType. It runs
' through ODBC when FileType is 40 and through OLE DB otherwise, and each row's start and end
' dates fill ListView1 as yyyy/MM/dd. OK copies the selected row's two dates into the shared
' dtmOutputDateS and dtmOutputDateE and closes the dialog. Cancel closes without touching them.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Resources
Imports System.Windows.Forms.DataVisualization.Charting


Public Class DialogOutputDecile

    ' キャンセルボタン 
    Private Sub OutputDecileCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputDecileCancelButton.Click
        Me.Close()
    End Sub

    ' OKボタン
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        Try
            If ListView1.SelectedItems.Count > 0 Then
                ' Only the first selected row is used: its item text is the period start and
                ' SubItems(1) is the end, the order the load handler adds them in.
                dtmOutputDateS = ListView1.SelectedItems.Item(0).Text
                dtmOutputDateE = ListView1.SelectedItems.Item(0).SubItems(1).Text
            Else
                MessageBox.Show("出力対象期間を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The dialog closes only after both values are stored, and an error while storing them
            ' leaves it open.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try

    End Sub

    ' フォームロード
    Private Sub DialogOutputDecile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Declare variables.
        Dim strSDate As Date
        Dim strEDate As Date
        Dim dateNow As DateTime

        Dim strSQL As String = ""
        Dim cn1 As Common.DbConnection = Nothing
        Dim cmd1 As Common.DbCommand
        Dim dr1 As Common.DbDataReader
        Dim selColumns() As String

        ' Every query groups on the date field and both period fields, so each distinct
        ' combination gives one row, newest first. The dt1 column sets that order but is never
        ' displayed. If FileType matches no case, strSQL stays empty, and the error from running
        ' it is shown by the Catch below.
        Select Case FileType
            Case 0, 1
                '
                ' Abit
                '
                strSQL = "SELECT " & DecileDateField & " As dt1, " _
                    & DecileSDateField & " As dt2, " _
                    & DecileEDateField & " As dt3 " _
                    & "FROM [" & DecileTableName & "] " _
                    & "WHERE " & DecileSettingIDField & "=" & Cid _
                    & " GROUP BY " & DecileDateField & ", " _
                    & DecileSDateField & ", " _
                    & DecileEDateField & " ORDER BY " & DecileDateField & " DESC;"
            ' Cases 20, 21, 30 and 40 build the same statement as cases 0 and 1, but without the
            ' brackets around the table name and the trailing semicolon.
            Case 20, 21
                '
                ' NextPNx
                '
                strSQL = "SELECT " & DecileDateField & " As dt1, " _
                    & DecileSDateField & " As dt2, " _
                    & DecileEDateField & " As dt3 " _
                    & "FROM " & DecileTableName & " " _
                    & "WHERE " & DecileSettingIDField & "=" & Cid _
                    & " GROUP BY " & DecileDateField & ", " _
                    & DecileSDateField & ", " _
                    & DecileEDateField & " ORDER BY " & DecileDateField & " DESC"

                Case 30
                '
                ' ad*
                '
                strSQL = "SELECT " & DecileDateField & " As dt1, " _
                    & DecileSDateField & " As dt2, " _
                    & DecileEDateField & " As dt3 " _
                    & "FROM " & DecileTableName & " " _
                    & "WHERE " & DecileSettingIDField & "=" & Cid _
                    & " GROUP BY " & DecileDateField & ", " _
                    & DecileSDateField & ", " _
                    & DecileEDateField & " ORDER BY " & DecileDateField & " DESC"
            Case 40
                '
                ' CAP
                '
                strSQL = "SELECT " & DecileDateField & " As dt1, " _
                    & DecileSDateField & " As dt2, " _
                    & DecileEDateField & " As dt3 " _
                    & "FROM " & DecileTableName & " " _
                    & "WHERE " & DecileSettingIDField & "=" & Cid _
                    & " GROUP BY " & DecileDateField & ", " _
                    & DecileSDateField & ", " _
                    & DecileEDateField & " ORDER BY " & DecileDateField & " DESC"
        End Select

        ' Both providers are held in the common DbConnection and DbCommand types, so the code
        ' below runs the same whichever one is chosen.
        If FileType = CStr(40) Then
            cn1 = New OdbcConnection(setConnectionString())
            cmd1 = New OdbcCommand
        Else
            cn1 = New OleDbConnection(setConnectionString())
            cmd1 = New OleDbCommand
        End If

        Try

            'Open connection.
            cn1.Open()

            'Assign connection to command.
            cmd1.Connection = cn1

            cmd1.CommandText = strSQL

            dr1 = cmd1.ExecuteReader

            ' リストクリア
            ListView1.Items.Clear()

            While dr1.Read
                ' A dt2 or dt3 value that cannot convert to DateTime raises an error that ends the
                ' fill, and any rows already added stay in the list.
                dateNow = dr1.Item("dt2")
                strSDate = dateNow.ToString("yyyy/MM/dd")

                dateNow = dr1.Item("dt3")
                strEDate = dateNow.ToString("yyyy/MM/dd")

                selColumns = {strSDate, strEDate}
                ' The start date becomes the item text and the end date becomes the first subitem,
                ' which is the layout OkButton_Click reads back.
                ListView1.Items.Add(New ListViewItem(selColumns))
            End While

            ' The reader is closed here only on success, while the Finally block always closes the
            ' connection.
            dr1.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            ' The connection is closed here even when the query or a row fails, and such errors
            ' are shown to the user.
            If Not cn1 Is Nothing Then
                cn1.Close()
            End If
        End Try

    End Sub


End Class
