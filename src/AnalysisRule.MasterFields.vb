' Fills the drop-down lists of the analysis-rule form with table and column names read from the
' configured database, and warns when a chosen name looks like an SQL reserved word. Each DropDown
' handler shows a wait cursor and runs a blank-input check that reports the first missing setting
' and sets the shared dbCheckFlag to 1. Only when that flag stays clear does the handler call a
' loader that fills its own combo box. The column loaders open a connection built from
' setdbConnectionString, run SELECT * on the master table and copy the reader's column names into
' one list; they differ only in which list they fill. SelectedIndexChanged handlers pass the new
' text to ReservedWords.chkReservedWord, and when it returns 1 they show a warning and return
' focus without clearing the choice.
Partial Friend Class AnalysisRule
    Inherits System.Windows.Forms.Form

    'RFM分析リストフィールドのドロップダウン処理
    Private Sub dbRFMField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMField.DropDown

        ' Every exit path below resets the cursor to Default, so it never stays busy after a
        ' message box or an early return.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Checks the connection settings and the master table name for the current file type; the
        ' result comes back only through dbCheckFlag, which is read further down.
        Call dbMainTableCheck()

        ' The RFM field list also needs the master link field chosen first. This check does not
        ' depend on dbCheckFlag.
        If dbMainLinkField.Text = "" Then
            MessageBox.Show("先にマスター側リンクフィールドを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbMainLinkField.Focus()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' A flag of 1 means dbMainTableCheck has already shown its message and moved focus to the
        ' blank control, so the handler only restores the cursor and stops.
        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Reached only when the settings, the master table and the master link field are all
        ' filled in.
        Call getRFMField()
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    'ランクフィールドのドロップダウン処理
    Private Sub dbRankField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRankField.DropDown

        ' Uses the same sequence as the RFM field handler: check the settings, require the master
        ' link field, test dbCheckFlag, then load. The only difference is that the columns go into
        ' dbRankField.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Results come back through dbCheckFlag, which is tested after the link-field check.
        Call dbMainTableCheck()

        If dbMainLinkField.Text = "" Then
            MessageBox.Show("先にマスター側リンクフィールドを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbMainLinkField.Focus()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Fills dbRankField with the master table's column names.
        Call getRankField()
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    'ファイル名などがブランクである事をチェックする。
    Private Sub dbMainTableCheck()

        ' The flag is cleared first so that a failure left by an earlier call does not block this
        ' one; only the checks below set it back to 1.
        dbCheckFlag = 0
        ' Val reads the leading number of the text. A non-numeric value such as "" or "abc" gives
        ' 0 and is checked as case 0. A type not listed here, for example 10, runs no check and
        ' leaves the flag at 0.
        Select Case Val(dbFileType.Text)
            ' Needs a file name and a master table name; the file name is checked first, and each
            ' failure moves focus to the blank box.
            Case 0, 1
                If dbFileName.Text = "" Then
                    MessageBox.Show("先にファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFileName.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                ' This is the last check in its branch, so leaving the Select after it has the
                ' same effect as Exit Sub.
                If dbMainTableName.Text = "" Then
                    MessageBox.Show("先に顧客マスターテーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbMainTableName.Focus()
                    dbCheckFlag = 1
                End If

            ' Checks server, database and master table in that order, and reports only the first
            ' blank one.
            Case 20
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbMainTableName.Text = "" Then
                    MessageBox.Show("先に顧客マスターテーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbMainTableName.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

            ' Adds user ID and password after the table name. For example, with server and
            ' database filled but table and user ID blank, only the table message appears and
            ' focus goes to dbMainTableName.
            Case 21
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbMainTableName.Text = "" Then
                    MessageBox.Show("先に顧客マスターテーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbMainTableName.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

            ' No database name is required here. The order is server, user ID, password, then
            ' master table.
            Case 30
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbMainTableName.Text = "" Then
                    MessageBox.Show("先に顧客マスターテーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbMainTableName.Focus()
                    dbCheckFlag = 1
                End If

            ' Uses the same order as case 30, but the message calls dbServerName the data source
            ' name.
            Case 40, 50
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にデータソース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                    Exit Sub
                End If

                If dbMainTableName.Text = "" Then
                    MessageBox.Show("先に顧客マスターテーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbMainTableName.Focus()
                    dbCheckFlag = 1
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Fills dbMainLinkField with the master table's column names. Only the reader's schema
    ''' (FieldCount and GetName) is used and no rows are read, so the list shows the columns in the
    ''' order the query returns them.
    ''' </summary>
    Private Sub getMainLinkFld()

        Dim dbIndex As Integer
        Dim dbConnect As System.Data.Common.DbConnection
        Dim dbCommand As System.Data.Common.DbCommand
        Dim dbReader As System.Data.Common.DbDataReader
        Dim dbOpenFile As String
        Try
            ' Starting from Nothing lets the Finally block test the connection even if creating it
            ' throws.
            dbConnect = Nothing
            ' Only the exact text "40" selects the ODBC classes. Every other type text, such as
            ' "20", "30" or "50", uses OLE DB with the same connection string.
            If dbFileType.Text = "40" Then
                dbConnect = New System.Data.Odbc.OdbcConnection(setdbConnectionString)
                dbCommand = New System.Data.Odbc.OdbcCommand
            Else
                dbConnect = New System.Data.OleDb.OleDbConnection(setdbConnectionString)
                dbCommand = New System.Data.OleDb.OleDbCommand
            End If
            ' Selecting every column makes the reader's field count and names describe the whole
            ' master table.
            dbOpenFile = "SELECT * FROM " & dbMainTableName.Text
            dbCommand.Connection = dbConnect
            ' The connection must be open before ExecuteReader runs, or the command fails and the
            ' catch block clears the list.
            dbConnect.Open()
            dbCommand.CommandText = dbOpenFile
            dbReader = dbCommand.ExecuteReader
            ' The list is cleared only after the reader opens. If the connection or query fails,
            ' the list is cleared in the handler below and the error is shown.
            dbMainLinkField.Items.Clear()
            ' The upper bound is FieldCount - 1 because GetName is zero-based. For example, a
            ' table with CustID, Name and Phone adds those three names at indices 0 to 2. With
            ' zero fields the loop does not run and the list stays empty.
            For dbIndex = 0 To dbReader.FieldCount - 1
                dbMainLinkField.Items.Add(dbReader.GetName(dbIndex))
            Next dbIndex
            ' The reader is closed before its connection.
            dbReader.Close()
            dbConnect.Close()

        Catch dbErrors As Exception
            dbMainLinkField.Items.Clear()
            MessageBox.Show(dbErrors.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs after both success and failure, so the command and connection are disposed on
            ' every path through the Try.
            If Not dbCommand Is Nothing Then dbCommand.Dispose()
            If Not dbConnect Is Nothing Then dbConnect.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same steps as getMainLinkFld, but the column names go into dbCustomerNameField.
    ''' </summary>
    Private Sub getCustomerName()

        Dim dbIndex As Integer
        Dim dbConnect As System.Data.Common.DbConnection
        Dim dbCommand As System.Data.Common.DbCommand
        Dim dbReader As System.Data.Common.DbDataReader
        Dim dbOpenFile As String
        Try
            dbConnect = Nothing
            If dbFileType.Text = "40" Then
                dbConnect = New System.Data.Odbc.OdbcConnection(setdbConnectionString)
                dbCommand = New System.Data.Odbc.OdbcCommand
            Else
                dbConnect = New System.Data.OleDb.OleDbConnection(setdbConnectionString)
                dbCommand = New System.Data.OleDb.OleDbCommand
            End If
            dbOpenFile = "SELECT * FROM " & dbMainTableName.Text
            dbCommand.Connection = dbConnect
            dbConnect.Open()
            dbCommand.CommandText = dbOpenFile
            dbReader = dbCommand.ExecuteReader
            ' The list is cleared only once the reader is open, so repeated drop-downs replace the
            ' names instead of appending duplicates.
            dbCustomerNameField.Items.Clear()
            For dbIndex = 0 To dbReader.FieldCount - 1
                dbCustomerNameField.Items.Add(dbReader.GetName(dbIndex))
            Next dbIndex
            dbReader.Close()
            dbConnect.Close()

        Catch dbErrors As Exception
            ' Clearing here stops names from an earlier load from staying visible after a failed
            ' connection or query.
            dbCustomerNameField.Items.Clear()
            MessageBox.Show(dbErrors.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbCommand Is Nothing Then dbCommand.Dispose()
            If Not dbConnect Is Nothing Then dbConnect.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same steps as getMainLinkFld, but fills dbRFMField; it is called from that list's
    ''' DropDown handler after all checks pass.
    ''' </summary>
    Private Sub getRFMField()

        Dim dbIndex As Integer
        Dim dbConnect As System.Data.Common.DbConnection
        Dim dbCommand As System.Data.Common.DbCommand
        Dim dbReader As System.Data.Common.DbDataReader
        Dim dbOpenFile As String
        Try
            dbConnect = Nothing
            If dbFileType.Text = "40" Then
                dbConnect = New System.Data.Odbc.OdbcConnection(setdbConnectionString)
                dbCommand = New System.Data.Odbc.OdbcCommand
            Else
                dbConnect = New System.Data.OleDb.OleDbConnection(setdbConnectionString)
                dbCommand = New System.Data.OleDb.OleDbCommand
            End If
            dbOpenFile = "SELECT * FROM " & dbMainTableName.Text
            dbCommand.Connection = dbConnect
            dbConnect.Open()
            dbCommand.CommandText = dbOpenFile
            dbReader = dbCommand.ExecuteReader
            ' Replaces earlier names so that each drop-down shows only the current table's
            ' columns.
            dbRFMField.Items.Clear()
            For dbIndex = 0 To dbReader.FieldCount - 1
                dbRFMField.Items.Add(dbReader.GetName(dbIndex))
            Next dbIndex
            dbReader.Close()
            dbConnect.Close()

        Catch dbErrors As Exception
            dbRFMField.Items.Clear()
            MessageBox.Show(dbErrors.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbCommand Is Nothing Then dbCommand.Dispose()
            If Not dbConnect Is Nothing Then dbConnect.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same steps as getMainLinkFld, but fills dbRankField.
    ''' </summary>
    Private Sub getRankField()

        Dim dbIndex As Integer
        Dim dbConnect As System.Data.Common.DbConnection
        Dim dbCommand As System.Data.Common.DbCommand
        Dim dbReader As System.Data.Common.DbDataReader
        Dim dbOpenFile As String
        Try
            dbConnect = Nothing
            If dbFileType.Text = "40" Then
                dbConnect = New System.Data.Odbc.OdbcConnection(setdbConnectionString)
                dbCommand = New System.Data.Odbc.OdbcCommand
            Else
                dbConnect = New System.Data.OleDb.OleDbConnection(setdbConnectionString)
                dbCommand = New System.Data.OleDb.OleDbCommand
            End If
            dbOpenFile = "SELECT * FROM " & dbMainTableName.Text
            dbCommand.Connection = dbConnect
            dbConnect.Open()
            dbCommand.CommandText = dbOpenFile
            dbReader = dbCommand.ExecuteReader
            ' Replaces earlier names so that each drop-down shows only the current table's
            ' columns.
            dbRankField.Items.Clear()
            For dbIndex = 0 To dbReader.FieldCount - 1
                dbRankField.Items.Add(dbReader.GetName(dbIndex))
            Next dbIndex
            dbReader.Close()
            dbConnect.Close()

        Catch dbErrors As Exception
            dbRankField.Items.Clear()
            MessageBox.Show(dbErrors.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbCommand Is Nothing Then dbCommand.Dispose()
            If Not dbConnect Is Nothing Then dbConnect.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Lists table names for the master table box. dbFileSelectCheck reports through dbCheckFlag,
    ''' and getdbTableName receives the combo box it should fill.
    ''' </summary>
    Private Sub dbMainTableName_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbMainTableName.DropDown

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Only connection-level checks apply here, because no table has been chosen yet.
        Call dbFileSelectCheck()
        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        Call getdbTableName(dbMainTableName)
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Pressing Enter in the RFM field list moves focus to dbSubTableName.
    ''' </summary>
    Private Sub dbRFMField_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dbRFMField.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            ' Keys.Return equals 13, the character code of Enter, so it can be compared with
            ' KeyAscii directly.
            Case System.Windows.Forms.Keys.Return   'Enterキー
                dbSubTableName.Focus()
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Warns when the chosen RFM-side field is a reserved word.
    ''' </summary>
    Private Sub dbRFMField2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMField2.SelectedIndexChanged
        Dim RtnCode As Byte
        ' Only a return value of 1 triggers the warning; every other value is ignored.
        RtnCode = ReservedWords.chkReservedWord(dbRFMField2.Text)
        Select Case RtnCode
            Case 1  '予約語に該当している場合
                MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
                                "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Focus returns to the list so the user can choose again, but the selection is
                ' left in place.
                dbRFMField2.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Uses the RFM-side check, dbRFMTableCheck, and requires the RFM link field instead of the
    ''' master link field before the second RFM field list is loaded.
    ''' </summary>
    Private Sub dbRFMField2_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMField2.DropDown

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call dbRFMTableCheck()

        ' The link field is tested whatever dbRFMTableCheck found; dbCheckFlag is tested next.
        If dbRFMLinkField.Text = "" Then
            MessageBox.Show("先にリンクフィールドを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbRFMLinkField.Focus()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Reached only when the RFM link field is set and the flag is not 1.
        Call getRFMField2()
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs dbRankTableCheck, but still requires dbRFMLinkField before getRankField2 is called.
    ''' </summary>
    Private Sub dbRankField2_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRankField2.DropDown

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call dbRankTableCheck()

        If dbRFMLinkField.Text = "" Then
            MessageBox.Show("先にリンクフィールドを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbRFMLinkField.Focus()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Reached only when dbRFMLinkField is set and the flag is not 1.
        Call getRankField2()
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Warns when the RFM link field chosen is a reserved word; the selection is kept.
    ''' </summary>
    Private Sub dbRFMLinkField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMLinkField.SelectedIndexChanged
        Dim RtnCode As Byte
        RtnCode = ReservedWords.chkReservedWord(dbRFMLinkField.Text)
        Select Case RtnCode
            Case 1  '予約語に該当している場合
                MessageBox.Show("選択したフィールド名は、SQLの予約語だと思われます。" & vbCrLf & _
                                "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dbRFMLinkField.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The link field list needs only the RFM table check, not a link field chosen beforehand.
    ''' </summary>
    Private Sub dbRFMLinkField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMLinkField.DropDown

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call dbRFMTableCheck()
        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Fills the RFM link field list once the RFM-side settings pass the check.
        Call getRFMLinkFld()
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Warns when the chosen RFM table name is a reserved word; focus returns but the table stays
    ''' selected.
    ''' </summary>
    Private Sub dbRFMTableName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMTableName.SelectedIndexChanged
        Dim RtnCode As Byte
        RtnCode = ReservedWords.chkReservedWord(dbRFMTableName.Text)
        Select Case RtnCode
            Case 1  '予約語に該当している場合
                MessageBox.Show("選択したテーブル名は、SQLの予約語だと思われます。" & vbCrLf & _
                                "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dbRFMTableName.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same table-name loading as the master table box, but fills dbRFMTableName.
    ''' </summary>
    Private Sub dbRFMTableName_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbRFMTableName.DropDown

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call dbFileSelectCheck()
        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' The combo box is passed in, so one loader serves every table-name list.
        Call getdbTableName(dbRFMTableName)
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Warns on a reserved word in dbSelectField and leaves the choice unchanged.
    ''' </summary>
    Private Sub dbSelectField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbSelectField.SelectedIndexChanged
        Dim RtnCode As Byte
        RtnCode = ReservedWords.chkReservedWord(dbSelectField.Text)
        Select Case RtnCode
            Case 1  '予約語に該当している場合
                MessageBox.Show("選択したテーブル名は、SQLの予約語だと思われます。" & vbCrLf & _
                                "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dbSelectField.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Follows the master-side order: settings and master table first, then the master link field,
    ''' then dbCheckFlag.
    ''' </summary>
    Private Sub dbSelectField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbSelectField.DropDown

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call dbMainTableCheck()

        If dbMainLinkField.Text = "" Then
            MessageBox.Show("先にマスター側リンクフィールドを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbMainLinkField.Focus()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Reached only when the master link field is set and no check failed.
        Call getSelectField()
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Warns when the sub-table link field chosen is a reserved word.
    ''' </summary>
    Private Sub dbSubLinkField_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbSubLinkField.SelectedIndexChanged
        Dim RtnCode As Byte
        RtnCode = ReservedWords.chkReservedWord(dbSubLinkField.Text)
        Select Case RtnCode
            Case 1  '予約語に該当している場合
                MessageBox.Show("選択したテーブル名は、SQLの予約語だと思われます。" & vbCrLf & _
                                "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dbSubLinkField.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Pressing Enter in the sub-table link field moves focus to dbDateField.
    ''' </summary>
    Private Sub dbSubLinkField_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dbSubLinkField.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case System.Windows.Forms.Keys.Return   'Enterキー
                dbDateField.Focus()
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Warns when the chosen sub-table name is a reserved word; the name is kept.
    ''' </summary>
    Private Sub dbSubTableName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbSubTableName.SelectedIndexChanged
        Dim RtnCode As Byte
        RtnCode = ReservedWords.chkReservedWord(dbSubTableName.Text)
        Select Case RtnCode
            Case 1  '予約語に該当している場合
                MessageBox.Show("選択したテーブル名は、SQLの予約語だと思われます。" & vbCrLf & _
                                "そのためこのままでは正常に分析が行えない可能性があります。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dbSubTableName.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Lists table names for the sub-table box after the same connection check the other table
    ''' lists use.
    ''' </summary>
    Private Sub dbSubTableName_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbSubTableName.DropDown

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Call dbFileSelectCheck()
        If dbCheckFlag = 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Fills dbSubTableName through the shared table-name loader.
        Call getdbTableName(dbSubTableName)
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

End Class
