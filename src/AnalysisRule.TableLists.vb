' Validates the connection settings entered on the analysis-rule form and fills combo boxes with
' the table names found in the chosen database. The numeric value of dbFileType picks the branch
' everywhere: 0, 1, 20 and 21 enumerate tables through the OleDb schema API, 30 queries
' USER_TABLES over OleDb, and 40 runs "show tables" over ODBC. The three check routines share
' dbCheckFlag. Each one resets it to 0, then sets it to 1 at the first empty required field after
' showing a message and moving focus there. Callers read the flag immediately after the call to
' decide whether to go on. The field drop-down handlers run dbSubTableCheck before loading field
' lists and restore the default cursor on every exit path.
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Friend Class AnalysisRule
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------
    '
    '   Module Name     : dbFileSelectCheck
    '
    '   Module Abstract : ファイル選択時のチェック
    '
    '------------------------------------------------------------------
    Private Sub dbFileSelectCheck()
        ' Clear any failure left by an earlier check so that callers testing for 1 see only the
        ' result of this call.
        dbCheckFlag = 0

        ' Val reads the leading number of the text, so an empty or non-numeric type gives 0 and
        ' gets the file-name check; for example "abc" becomes 0. A value such as 10 matches no
        ' case, so the flag stays 0 and nothing is reported.
        Select Case Val(dbFileType.Text)
            'Accessデータベース　又は　Excel
            Case 0, 1
                ' For these two types the file name is the only required input.
                If Me.dbFileName.Text = "" _
                Then
                    MessageBox.Show("先にファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFileName.Focus()
                    dbCheckFlag = 1
                End If
            ' The ElseIf chain reports only the first missing field, in the order database then
            ' server. When both are empty, only the database message appears and focus goes to
            ' dbDatabaseName.
            Case 20
                If Me.dbDatabaseName.Text = "" _
                Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                ElseIf Me.dbServerName.Text = "" _
                Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                End If
            ' Same as type 20, but user ID and password are also required, tested in that order
            ' after the server name.
            Case 21
                If Me.dbDatabaseName.Text = "" _
                Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                ElseIf Me.dbServerName.Text = "" _
                Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf Me.dbUserID.Text = "" _
                Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf Me.dbFilePasswd.Text = "" _
                Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                End If
            ' No database name is required for this type, only server, user ID and password.
            Case 30
                If Me.dbServerName.Text = "" _
                Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf Me.dbUserID.Text = "" _
                Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf Me.dbFilePasswd.Text = "" _
                Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                End If
            ' Both types share one rule set, and the first message calls the dbServerName box a
            ' data source name rather than a server name.
            Case 40, 50
                If Me.dbServerName.Text = "" _
                Then
                    MessageBox.Show("先にデータソース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf Me.dbUserID.Text = "" _
                Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf Me.dbFilePasswd.Text = "" _
                Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                End If
        End Select

    End Sub

    '------------------------------------------------------------------
    '
    '   Module Name     : getdbTableName
    '
    '   Module Abstract : データベース接続してデータベース内のテーブル名を取得
    '
    '------------------------------------------------------------------
    Private Sub getdbTableName(ByRef TargetComboBox As System.Windows.Forms.ComboBox)
        ' Starts as Nothing so the Catch block can tell whether a connection object was ever
        ' created before disposing it.
        Dim con As System.Data.OleDb.OleDbConnection = Nothing
        Dim row As DataRow
        Dim tbl As DataTable

        Try 'データベースに接続
            ' Type 50, and any value without a case, matches nothing here, so the combo box keeps
            ' its previous items and no message is shown.
            Select Case Val(dbFileType.Text)
                'Accessデータベース　又は　Excel
                Case 0, 1, 20, 21
                    ' The connection string comes entirely from setdbConnectionString; this method
                    ' adds nothing to it.
                    con = New System.Data.OleDb.OleDbConnection(setdbConnectionString)
                    con.Open()

                    ' The restriction array follows the OleDb Tables schema order: catalog,
                    ' schema, table name, table type. The first three are left open, and the
                    ' "TABLE" type filter leaves views and system tables out of the result.
                    tbl = con.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

                    ' The schema result is a disconnected DataTable, so the connection can be
                    ' closed before the list is filled.
                    con.Close()

                    'リストクリア
                    TargetComboBox.Items.Clear()

                    ' Items are added in the order the provider returns the rows, with no sorting
                    ' or removal of duplicates.
                    For Each row In tbl.Rows
                        ' Column index 2 of the Tables schema rowset is TABLE_NAME; indexes 0 and
                        ' 1 hold catalog and schema.
                        TargetComboBox.Items.Add(row.Item(2).ToString)
                    Next
                Case 30 'Oracle
                    getTableNameORA(TargetComboBox)
                Case 40
                    getTableNameMySQL(TargetComboBox)
            End Select


        Catch ex As Exception
            ' Reached when opening, reading or filling fails. The list may already have been
            ' cleared or partly filled, depending on where the exception occurred.
            If con IsNot Nothing Then
                con.Dispose()
            End If

            ' The exception detail is discarded, and the user sees one generic connection message
            ' whatever the cause.
            MessageBox.Show("データベースに接続できません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Sub
    ''' <summary>
    ''' Lists the tables owned by the connecting user by querying USER_TABLES over an OleDb
    ''' connection built from the same setdbConnectionString. Rows are added in the order the server
    ''' returns them, because the query has no ORDER BY.
    ''' </summary>
    Private Sub getTableNameORA(ByRef TargetComboBox As System.Windows.Forms.ComboBox)
        ' 接続の生成

        Dim Conn As OleDbConnection = _
                New OleDbConnection(setdbConnectionString)
        ' The connection is constructed before the Try, so an invalid connection string raises
        ' here and reaches the Catch in getdbTableName instead of the local handler.
        Try
            Dim USER_TABLES As OleDbDataReader
            Dim Cmd As OleDbCommand
            Dim TableName As String

            ' 接続オープン
            Conn.Open()
            ' A new command is bound to the opened connection. Its text must be set before
            ' ExecuteReader.
            Cmd = New OleDbCommand()
            Cmd.Connection = Conn

            ' テーブル一覧取得用コマンドに実行SQL設定
            Cmd.CommandText = "SELECT TABLE_NAME FROM USER_TABLES"

            ' テーブル一覧取得
            USER_TABLES = Cmd.ExecuteReader()

            '初回ロード時はテーブル一覧を全て反映
            TargetComboBox.Items.Clear()


            ' Read returns False once the rows run out, so an owner with no tables leaves the
            ' combo box empty but cleared.
            While USER_TABLES.Read()
                ' レコードごとの処理
                TableName = USER_TABLES("TABLE_NAME").ToString
                ' テーブル名出力
                TargetComboBox.Items.Add(TableName)

            End While
            ' On the success path the reader is closed here, and the connection is closed
            ' afterwards in Finally.
            USER_TABLES.Close()

        Catch ex As Exception
            ' Errors raised after construction are shown here and not passed on, so getdbTableName
            ' never sees them and shows no second message.
            MessageBox.Show("テーブル名一覧取得時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)

        Finally
            ' Finally runs after both the success path and the Catch, so the connection is closed
            ' on both paths.
            If (Not (Conn) Is Nothing) Then
                Conn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Same flow as getTableNameORA, but over ODBC with the MySQL "show tables" statement.
    ''' </summary>
    Private Sub getTableNameMySQL(ByRef TargetComboBox As System.Windows.Forms.ComboBox)
        ' 接続の生成

        Dim Conn As OdbcConnection = _
                New OdbcConnection(setdbConnectionString)
        ' As in the Oracle path, a failure while constructing the connection happens before this
        ' Try and is handled by the caller's Catch.
        Try
            Dim USER_TABLES As OdbcDataReader
            Dim Cmd As OdbcCommand
            Dim TableName As String

            ' 接続オープン
            Conn.Open()
            Cmd = New OdbcCommand()
            Cmd.Connection = Conn

            ' テーブル一覧取得用コマンドに実行SQL設定
            Cmd.CommandText = "show tables"

            ' テーブル一覧取得
            USER_TABLES = Cmd.ExecuteReader()

            '初回ロード時はテーブル一覧を全て反映
            TargetComboBox.Items.Clear()


            ' "show tables" returns a single column whose name includes the database name, so each
            ' row is read by index 0 rather than by column name.
            While USER_TABLES.Read()
                ' レコードごとの処理
                TableName = USER_TABLES.Item(0).ToString
                ' テーブル名出力
                TargetComboBox.Items.Add(TableName)

            End While
            USER_TABLES.Close()

        Catch ex As Exception
            ' Any error while opening, running the query or reading is reported once here, and the
            ' list stays as far as it had been filled.
            MessageBox.Show("テーブル名一覧取得時にエラーが発生しました", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)

        Finally
            ' Closing in Finally releases the ODBC connection whether or not the listing
            ' succeeded.
            If (Not (Conn) Is Nothing) Then
                Conn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Runs when the link-field list is opened. It validates the history-table settings first and
    ''' loads fields only when they pass.
    ''' </summary>
    Private Sub dbSubLinkField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbSubLinkField.DropDown
        ' Cursor.Current is set by hand, so every exit from this handler must restore Default, as
        ' both return paths below do.
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'データライブラリと購買履歴テーブル指定が必須
        'データセットの妥当性チェック
        dbSubTableCheck()
        ' dbSubTableCheck has already shown the message and moved focus, so the handler only
        ' restores the cursor and leaves.
        If dbCheckFlag = 1 Then
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Called only after every field required by the current dbFileType is non-empty.
        getSubLinkFld()

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads the date-field list, requiring both the history-table settings and a chosen link
    ''' field.
    ''' </summary>
    Private Sub dbDateField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbDateField.DropDown
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'リンクフィールドの名称と履歴テーブル指定が必須
        'データセットの妥当性チェック
        dbSubTableCheck()

        ' The link-field test runs before the flag test. If the table check has already failed and
        ' the link field is empty, the user gets two messages in a row and focus ends on
        ' dbSubLinkField.
        If dbSubLinkField.Text = "" Then
            MessageBox.Show("先に履歴側リンクフィールドを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            dbSubLinkField.Focus()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Reached only when the link field is filled, so this exit covers a failed table check
        ' alone.
        If dbCheckFlag = 1 Then
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Runs only when the table settings pass and a link field has been chosen.
        getDateFld()

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Same validation sequence as dbDateField_DropDown, ending in getMoneyFld instead of
    ''' getDateFld.
    ''' </summary>
    Private Sub dbMoneyField_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbMoneyField.DropDown
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'リンクフィールドの名称と履歴テーブル指定が必須
        'データセットの妥当性チェック
        dbSubTableCheck()

        ' As in the date handler, this can follow a message already shown by dbSubTableCheck.
        If dbSubLinkField.Text = "" Then
            MessageBox.Show("先に履歴側リンクフィールドを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            dbSubLinkField.Focus()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' The flag still holds the result of dbSubTableCheck, because nothing between the two
        ' tests changes it.
        If dbCheckFlag = 1 Then
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Reached only when both the table check and the link-field test have passed.
        getMoneyFld()

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    '------------------------------------------------------------------
    '
    '   Module Name     : dbSubTableCheck
    '
    '   Module Abstract : 購買履歴テーブル指定チェック
    '
    '------------------------------------------------------------------
    Private Sub dbSubTableCheck()
        ' Resets the shared flag, so each call reports only its own result to the drop-down
        ' handlers that test it.
        dbCheckFlag = 0

        ' Uses the same Val-based type selection as dbFileSelectCheck, so empty or non-numeric
        ' text is handled as type 0.
        Select Case Val(dbFileType.Text)
            'Accessデータベース　又は　Excel
            Case 0, 1
                If dbFileName.Text = "" Then
                    MessageBox.Show("先にファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFileName.Focus()
                    dbCheckFlag = 1
                ElseIf dbSubTableName.Text = "" Then
                    MessageBox.Show("先に購買履歴テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbSubTableName.Focus()
                    dbCheckFlag = 1
                End If
            ' Here the server is checked before the database, the reverse of the order in
            ' dbFileSelectCheck, so the field that gets focus first differs between the two
            ' checks.
            Case 20
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                ElseIf dbSubTableName.Text = "" Then
                    MessageBox.Show("先に購買履歴テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbSubTableName.Focus()
                    dbCheckFlag = 1
                End If
            ' The history table name is checked before the credentials, so a missing table name is
            ' reported even when the user ID and password are also empty.
            Case 21
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                ElseIf dbSubTableName.Text = "" Then
                    MessageBox.Show("先に購買履歴テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbSubTableName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                End If
            ' For this type the table name comes last, after the user ID and password, unlike type
            ' 21.
            Case 30
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                ElseIf dbSubTableName.Text = "" Then
                    MessageBox.Show("先に購買履歴テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbSubTableName.Focus()
                    dbCheckFlag = 1
                End If
            ' Unlike the matching case in dbFileSelectCheck, the first message here says server
            ' name, although it checks the same dbServerName box.
            Case 40, 50
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                ElseIf dbSubTableName.Text = "" Then
                    MessageBox.Show("先に購買履歴テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbSubTableName.Focus()
                    dbCheckFlag = 1
                End If

        End Select

    End Sub

    '------------------------------------------------------------------
    '
    '   Module Name     : dbRFMTableCheck
    '
    '   Module Abstract : 分析出力テーブル指定チェック
    '
    '------------------------------------------------------------------
    Private Sub dbRFMTableCheck()
        ' Same pattern as dbSubTableCheck, but the final requirement is the analysis output table
        ' name held in dbRFMTableName.
        dbCheckFlag = 0

        ' Empty or non-numeric text again falls to 0 through Val, and an unknown type leaves the
        ' flag at 0.
        Select Case Val(dbFileType.Text)
            'Accessデータベース　又は　Excel
            Case 0, 1
                If dbFileName.Text = "" Then
                    MessageBox.Show("先にファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFileName.Focus()
                    dbCheckFlag = 1
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                End If
            ' Server, then database, then output table: only the first empty one is reported.
            Case 20
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                End If
            ' The output table name is checked before the user ID and password.
            Case 21
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                End If
            ' For this type the output table name is checked last, after the credentials.
            Case 30
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                End If
            ' This case uses the data source wording for dbServerName, matching dbFileSelectCheck
            ' rather than dbSubTableCheck.
            Case 40, 50
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にデータソース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                End If

        End Select

    End Sub

End Class
