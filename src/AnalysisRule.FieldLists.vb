' Checks the analysis rule form's inputs and loads table column lists into its combo boxes. Two
' checks choose the required connection fields from the numeric type in dbFileType. They report
' only the first empty field, with a message box and focus, and leave the result in the shared
' dbCheckFlag: 0 for passed, 1 for failed. Each loader builds a connection from
' setdbConnectionString, runs SELECT * against one named table and copies that table's column
' names into one combo box. The loaders read only the result schema, never rows, so the connection
' settings and the table name must be filled in before they run. Two KeyPress handlers move focus
' onward when Enter is pressed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.Common

Partial Friend Class AnalysisRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the fields needed before the RFM output table can be used. The result goes into
    ''' dbCheckFlag instead of being returned: 0 when every required field for the chosen type is
    ''' filled, or 1 after the first empty one is reported. A type value that matches no Case, for
    ''' example 10, passes with 0 and is not checked.
    ''' </summary>
    Private Sub dbRankTableCheck()
        ' The flag is reset on each call, so a call that passes after an earlier failure still
        ' reads as 0.
        dbCheckFlag = 0

        '選択したファイル形式により必須項目をチェック

        Select Case Val(dbFileType.Text)
            ' Val turns empty or non-numeric text into 0, so a blank or unreadable type lands here
            ' and asks for a file name. For example, Val("") is 0 and Val("abc") is 0, while
            ' Val("21x") is 21 and takes the PostgreSQL case.
            Case 0, 1 'MDB,ACCDB,CSV
                'ファイル名指定は必須
                If dbFileName.Text = "" Then
                    ' The ElseIf chain stops at the first empty field. One call shows at most one
                    ' message and focuses that field, so the user fixes the fields one at a time
                    ' in the order listed.
                    MessageBox.Show("先にファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFileName.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                End If

            ' MySQL requires server, database and output table names, in that order. User ID and
            ' password are not checked for this type.
            Case 20 'MySQLデータベース
                'サーバー名(またはIPアドレス)指定は必須
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                End If

            ' PostgreSQL adds the user ID and password to the MySQL rules. They are checked after
            ' the output table name.
            Case 21 'PostgreSQLデータベース
                'サーバー名(またはIPアドレス)指定は必須
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                End If

            ' SQL Server does not require a database name here. User ID and password are checked
            ' before the output table name, which is the reverse of the PostgreSQL order.
            Case 30 'SQLServer
                'サーバー名(またはIPアドレス)指定は必須
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                End If

            ' For both ODBC values, dbServerName holds the data source name, and only the message
            ' text differs from the server checks. User ID and password come before the output
            ' table name, as for SQL Server.
            Case 40, 50 'ODBC
                'データソース名指定は必須
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にデータソース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbRFMTableName.Text = "" Then
                    MessageBox.Show("先に分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbRFMTableName.Focus()
                    dbCheckFlag = 1
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same rules, type by type and in the same order, as dbRankTableCheck, but the
    ''' last required name is dbDecileTableName instead of dbRFMTableName. The outcome is left in
    ''' dbCheckFlag in the same way, and unlisted type values also pass with 0.
    ''' </summary>
    Private Sub dbDecileTableCheck()
        ' The reset is needed here too, because both checks share the one dbCheckFlag field; a
        ' failure left by either check would otherwise carry over.
        dbCheckFlag = 0

        '選択したファイル形式により必須項目をチェック

        Select Case Val(dbFileType.Text)
            ' As in the RFM check, blank or non-numeric type text becomes 0 through Val and is
            ' treated as a file-based source.
            Case 0, 1 'MDB,ACCDB,CSV
                'ファイル名指定は必須
                If dbFileName.Text = "" Then
                    MessageBox.Show("先にファイル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFileName.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbDecileTableName.Text = "" Then
                    MessageBox.Show("先にデシル分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDecileTableName.Focus()
                    dbCheckFlag = 1
                End If

            Case 20 'MySQLデータベース
                'サーバー名(またはIPアドレス)指定は必須
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbDecileTableName.Text = "" Then
                    MessageBox.Show("先にデシル分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDecileTableName.Focus()
                    dbCheckFlag = 1
                End If

            ' PostgreSQL again checks the decile table name before the user ID and password.
            Case 21 'PostgreSQLデータベース
                'サーバー名(またはIPアドレス)指定は必須
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbDatabaseName.Text = "" Then
                    MessageBox.Show("先にデータベース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDatabaseName.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbDecileTableName.Text = "" Then
                    MessageBox.Show("先にデシル分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDecileTableName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                End If

            ' SQL Server checks the user ID and password before the decile table name and does not
            ' ask for a database name.
            Case 30 'SQLServer
                'サーバー名(またはIPアドレス)指定は必須
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にサーバー名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbDecileTableName.Text = "" Then
                    MessageBox.Show("先にデシル分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDecileTableName.Focus()
                    dbCheckFlag = 1
                End If

            ' Both ODBC values check the data source name in dbServerName first, then the
            ' credentials, then the decile table name.
            Case 40, 50 'ODBC
                'データソース名指定は必須
                If dbServerName.Text = "" Then
                    MessageBox.Show("先にデータソース名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbServerName.Focus()
                    dbCheckFlag = 1
                ElseIf dbUserID.Text = "" Then
                    MessageBox.Show("先にユーザーIDを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbUserID.Focus()
                    dbCheckFlag = 1
                ElseIf dbFilePasswd.Text = "" Then
                    MessageBox.Show("先にパスワードを指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbFilePasswd.Focus()
                    dbCheckFlag = 1
                    '分析出力テーブル
                ElseIf dbDecileTableName.Text = "" Then
                    MessageBox.Show("先にデシル分析出力テーブル名を指定してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbDecileTableName.Focus()
                    dbCheckFlag = 1
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Fills dbSubLinkField with the column names of the table named in dbSubTableName. getDateFld
    ''' and getMoneyFld read the same table into other combo boxes, so all three lists match as long
    ''' as the table name is unchanged.
    ''' </summary>
    Private Sub getSubLinkFld() 'コンボボックスに項目名を読み込む
        Dim CheckStr As String
        Dim i As Integer, dbCmd As DbCommand
        Dim dbCon As DbConnection
        Dim dbRead As DbDataReader
        ' Every error, including a failed connection, a missing table or an empty table name,
        ' is shown in a message. Open and ExecuteReader run before Clear, so if either fails the
        ' list keeps its previous items.
        Try
            ' dbCon is set to Nothing before any constructor runs, so if creating the connection
            ' throws, the Finally test sees Nothing and does not call Close.
            dbCon = Nothing 'SQL構文を作成
            ' The raw text is compared with "40", not passed through Val as in the checks. Only
            ' exactly "40" selects ODBC; "50", " 40" and every other value build an OLE DB
            ' connection.
            If dbFileType.Text = "40" Then  'ODBC
                dbCon = New Odbc.OdbcConnection(Me.setdbConnectionString)
                dbCmd = New Odbc.OdbcCommand()
            Else
                dbCon = New OleDb.OleDbConnection(Me.setdbConnectionString)
                dbCmd = New OleDb.OleDbCommand()
            End If
            ' The table name is appended exactly as typed. For example, "Sales" gives "SELECT *
            ' FROM Sales", and any error the provider raises for the name surfaces through the
            ' Catch block.
            CheckStr = "SELECT * FROM " & dbSubTableName.Text
            dbCmd.Connection = dbCon
            ' Open only has to come before ExecuteReader. Setting CommandText after opening
            ' changes nothing, because the command has not run yet.
            dbCon.Open()
            dbCmd.CommandText = CheckStr
            dbRead = dbCmd.ExecuteReader

            dbSubLinkField.Items.Clear() 'コンボボックスクリア

            ' FieldCount comes from the result schema, so no row is fetched and an empty table
            ' still lists its columns. A table with three columns runs i from 0 to 2 and adds
            ' three names in column order.
            For i = 0 To dbRead.FieldCount - 1
                dbSubLinkField.Items.Add(dbRead.GetName(i))
            Next i

            ' These closes release the reader and connection on success. The Finally block repeats
            ' them so that they are also released when an exception skips these lines.
            dbRead.Close()
            dbCon.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The reader is closed before the connection, the same order as on the success path.
            If Not dbRead Is Nothing Then dbRead.Close()
            If Not dbCon Is Nothing Then dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills dbRFMLinkField with the columns of the table named in dbRFMTableName. It uses the same
    ''' connection choice, query and Clear-after-read order as getSubLinkFld.
    ''' </summary>
    Private Sub getRFMLinkFld() 'コンボボックスに項目名を読み込む
        Dim CheckStr As String
        Dim i As Integer, dbCmd As DbCommand
        Dim dbCon As DbConnection
        Dim dbRead As DbDataReader
        Try
            dbCon = Nothing 'SQL構文を作成
            If dbFileType.Text = "40" Then  'ODBC
                dbCon = New Odbc.OdbcConnection(Me.setdbConnectionString)
                dbCmd = New Odbc.OdbcCommand()
            Else
                dbCon = New OleDb.OleDbConnection(Me.setdbConnectionString)
                dbCmd = New OleDb.OleDbCommand()
            End If
            ' This is the same RFM output table that dbRankTableCheck requires. Running that check
            ' first confirms the name is filled in before the query is built.
            CheckStr = "SELECT * FROM " & dbRFMTableName.Text
            dbCmd.Connection = dbCon
            dbCon.Open()
            dbCmd.CommandText = CheckStr
            dbRead = dbCmd.ExecuteReader

            dbRFMLinkField.Items.Clear() 'コンボボックスクリア

            For i = 0 To dbRead.FieldCount - 1
                dbRFMLinkField.Items.Add(dbRead.GetName(i))
            Next i

            dbRead.Close()
            dbCon.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbRead Is Nothing Then dbRead.Close()
            If Not dbCon Is Nothing Then dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills dbSelectField from dbMainTableName. It is the only loader here that reads that table.
    ''' </summary>
    Private Sub getSelectField() 'コンボボックスに項目名を読み込む
        Dim CheckStr As String
        Dim i As Integer, dbCmd As DbCommand
        Dim dbCon As DbConnection
        Dim dbRead As DbDataReader
        Try
            dbCon = Nothing 'SQL構文を作成
            If dbFileType.Text = "40" Then  'ODBC
                dbCon = New Odbc.OdbcConnection(Me.setdbConnectionString)
                dbCmd = New Odbc.OdbcCommand()
            Else
                dbCon = New OleDb.OleDbConnection(Me.setdbConnectionString)
                dbCmd = New OleDb.OleDbCommand()
            End If
            ' Column names come from dbMainTableName, so editing that box has no effect on this
            ' list until the method runs again.
            CheckStr = "SELECT * FROM " & dbMainTableName.Text
            dbCmd.Connection = dbCon
            dbCon.Open()
            dbCmd.CommandText = CheckStr
            dbRead = dbCmd.ExecuteReader

            ' Clearing happens only after ExecuteReader succeeds, so a failed query leaves the
            ' earlier column list in place.
            dbSelectField.Items.Clear() 'コンボボックスクリア

            For i = 0 To dbRead.FieldCount - 1
                dbSelectField.Items.Add(dbRead.GetName(i))
            Next i

            dbRead.Close()
            dbCon.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbRead Is Nothing Then dbRead.Close()
            If Not dbCon Is Nothing Then dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills dbDateField from dbSubTableName, the same table that getSubLinkFld and getMoneyFld
    ''' read.
    ''' </summary>
    Private Sub getDateFld() 'コンボボックスに項目名を読み込む
        Dim CheckStr As String
        Dim i As Integer, dbCmd As DbCommand
        Dim dbCon As DbConnection
        Dim dbRead As DbDataReader
        Try
            dbCon = Nothing 'SQL構文を作成
            If dbFileType.Text = "40" Then  'ODBC
                dbCon = New Odbc.OdbcConnection(Me.setdbConnectionString)
                dbCmd = New Odbc.OdbcCommand()
            Else
                dbCon = New OleDb.OleDbConnection(Me.setdbConnectionString)
                dbCmd = New OleDb.OleDbCommand()
            End If
            ' The list offers every column of the table, with no filtering by data type.
            CheckStr = "SELECT * FROM " & dbSubTableName.Text
            dbCmd.Connection = dbCon
            dbCon.Open()
            dbCmd.CommandText = CheckStr
            dbRead = dbCmd.ExecuteReader

            dbDateField.Items.Clear() 'コンボボックスクリア

            For i = 0 To dbRead.FieldCount - 1
                dbDateField.Items.Add(dbRead.GetName(i))
            Next i

            dbRead.Close()
            dbCon.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbRead Is Nothing Then dbRead.Close()
            If Not dbCon Is Nothing Then dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills dbRFMSettingIDField from dbRFMTableName. It is one of five loaders that read this
    ''' table, each into its own combo box.
    ''' </summary>
    Private Sub getRFMRFMSettingIDFld() 'コンボボックスに項目名を読み込む
        Dim CheckStr As String
        Dim i As Integer, dbCmd As DbCommand
        Dim dbCon As DbConnection
        Dim dbRead As DbDataReader
        Try
            dbCon = Nothing 'SQL構文を作成
            If dbFileType.Text = "40" Then   'ODBC
                dbCon = New Odbc.OdbcConnection(Me.setdbConnectionString)
                dbCmd = New Odbc.OdbcCommand()
            Else
                dbCon = New OleDb.OleDbConnection(Me.setdbConnectionString)
                dbCmd = New OleDb.OleDbCommand()
            End If
            ' Each of the five loaders opens its own connection and repeats this query, so
            ' refreshing all five costs five round trips.
            CheckStr = "SELECT * FROM " & dbRFMTableName.Text
            dbCmd.Connection = dbCon
            dbCon.Open()
            dbCmd.CommandText = CheckStr
            dbRead = dbCmd.ExecuteReader

            dbRFMSettingIDField.Items.Clear() 'コンボボックスクリア

            For i = 0 To dbRead.FieldCount - 1
                dbRFMSettingIDField.Items.Add(dbRead.GetName(i))
            Next i

            dbRead.Close()
            dbCon.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbRead Is Nothing Then dbRead.Close()
            If Not dbCon Is Nothing Then dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills dbRFMDateField with the columns of the table named in dbRFMTableName.
    ''' </summary>
    Private Sub getRFMDateFld() 'コンボボックスに項目名を読み込む
        Dim CheckStr As String
        Dim i As Integer, dbCmd As DbCommand
        Dim dbCon As DbConnection
        Dim dbRead As DbDataReader
        Try
            ' The Nothing assignment here serves the same purpose as in the other loaders: the
            ' Finally block closes only objects that were actually created.
            dbCon = Nothing  'SQL構文を作成
            If dbFileType.Text = "40" Then   'ODBC
                dbCon = New Odbc.OdbcConnection(Me.setdbConnectionString)
                dbCmd = New Odbc.OdbcCommand()
            Else
                dbCon = New OleDb.OleDbConnection(Me.setdbConnectionString)
                dbCmd = New OleDb.OleDbCommand()
            End If
            CheckStr = "SELECT * FROM " & dbRFMTableName.Text
            dbCmd.Connection = dbCon
            dbCon.Open()
            dbCmd.CommandText = CheckStr
            dbRead = dbCmd.ExecuteReader

            dbRFMDateField.Items.Clear() 'コンボボックスクリア

            For i = 0 To dbRead.FieldCount - 1
                dbRFMDateField.Items.Add(dbRead.GetName(i))
            Next i

            dbRead.Close()
            dbCon.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbRead Is Nothing Then dbRead.Close()
            If Not dbCon Is Nothing Then dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills dbRFMField2 from dbRFMTableName, using the same steps as the other RFM loaders.
    ''' </summary>
    Private Sub getRFMField2() 'コンボボックスに項目名を読み込む
        Dim CheckStr As String
        Dim i As Integer, dbCmd As DbCommand
        Dim dbCon As DbConnection
        Dim dbRead As DbDataReader
        Try
            dbCon = Nothing 'SQL構文を作成
            If dbFileType.Text = "40" Then  'ODBC
                dbCon = New Odbc.OdbcConnection(Me.setdbConnectionString)
                dbCmd = New Odbc.OdbcCommand()
            Else
                dbCon = New OleDb.OleDbConnection(Me.setdbConnectionString)
                dbCmd = New OleDb.OleDbCommand()
            End If
            ' If the RFM table name is empty, the query text becomes "SELECT * FROM ", the
            ' provider raises an error, and the error reaches the Catch block.
            CheckStr = "SELECT * FROM " & dbRFMTableName.Text
            dbCmd.Connection = dbCon
            dbCon.Open()
            dbCmd.CommandText = CheckStr
            dbRead = dbCmd.ExecuteReader

            dbRFMField2.Items.Clear() 'コンボボックスクリア

            For i = 0 To dbRead.FieldCount - 1
                dbRFMField2.Items.Add(dbRead.GetName(i))
            Next i

            dbRead.Close()
            dbCon.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbRead Is Nothing Then dbRead.Close()
            If Not dbCon Is Nothing Then dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills dbRankField2 from dbRFMTableName, not from a separate rank table.
    ''' </summary>
    Private Sub getRankField2() 'コンボボックスに項目名を読み込む
        Dim CheckStr As String
        Dim i As Integer, dbCmd As DbCommand
        Dim dbCon As DbConnection
        Dim dbRead As DbDataReader
        Try
            dbCon = Nothing 'SQL構文を作成
            If dbFileType.Text = "40" Then  'ODBC
                dbCon = New Odbc.OdbcConnection(Me.setdbConnectionString)
                dbCmd = New Odbc.OdbcCommand()
            Else
                dbCon = New OleDb.OleDbConnection(Me.setdbConnectionString)
                dbCmd = New OleDb.OleDbCommand()
            End If
            ' The table is read here exactly as in getRFMField2, so both lists get the same names
            ' in the same order.
            CheckStr = "SELECT * FROM " & dbRFMTableName.Text
            dbCmd.Connection = dbCon
            dbCon.Open()
            dbCmd.CommandText = CheckStr
            dbRead = dbCmd.ExecuteReader

            dbRankField2.Items.Clear() 'コンボボックスクリア

            For i = 0 To dbRead.FieldCount - 1
                dbRankField2.Items.Add(dbRead.GetName(i))
            Next i

            dbRead.Close()
            dbCon.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbRead Is Nothing Then dbRead.Close()
            If Not dbCon Is Nothing Then dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills dbMoneyField from dbSubTableName. It is the third loader that reads that table.
    ''' </summary>
    Private Sub getMoneyFld() 'コンボボックスに項目名を読み込む
        Dim CheckStr As String
        Dim i As Integer, dbCmd As DbCommand
        Dim dbCon As DbConnection
        Dim dbRead As DbDataReader
        Try
            dbCon = Nothing 'SQL構文を作成
            If dbFileType.Text = "40" Then  'ODBC
                dbCon = New Odbc.OdbcConnection(Me.setdbConnectionString)
                dbCmd = New Odbc.OdbcCommand()
            Else
                dbCon = New OleDb.OleDbConnection(Me.setdbConnectionString)
                dbCmd = New OleDb.OleDbCommand()
            End If
            ' The money column is chosen from this list later, so this list must be refilled
            ' whenever dbSubTableName changes.
            CheckStr = "SELECT * FROM " & dbSubTableName.Text
            dbCmd.Connection = dbCon
            dbCon.Open()
            dbCmd.CommandText = CheckStr
            dbRead = dbCmd.ExecuteReader

            dbMoneyField.Items.Clear() 'コンボボックスクリア

            For i = 0 To dbRead.FieldCount - 1
                dbMoneyField.Items.Add(dbRead.GetName(i))
            Next i

            ' On success the reader and connection are closed here, then closed again in Finally.
            dbRead.Close()
            dbCon.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not dbRead Is Nothing Then dbRead.Close()
            If Not dbCon Is Nothing Then dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in dbSubTableName moves focus to dbSubLinkField. The key is not marked as
    ''' handled, so it still reaches the text box.
    ''' </summary>
    Private Sub dbSubTableName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dbSubTableName.KeyPress
        ' The character is converted to its code so it can be compared with 13, the carriage
        ' return that Enter produces.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            dbSubLinkField.Focus()
        End If
        ' KeyAscii is never changed in this handler, so the same character is written back.
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Handled becomes True only for a NUL character (code 0); every other key is passed
        ' through.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in EditRuleName moves focus to DatabaseType. The key still passes through to
    ''' the text box, as in the dbSubTableName handler.
    ''' </summary>
    Private Sub EditRuleName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EditRuleName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            DatabaseType.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' As in the other handler, only a code of 0 is suppressed. Nothing in this method sets
        ' KeyAscii to 0, so only a NUL keystroke itself is suppressed.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
