' Keeps the enabled state and colour of the analysis-rule form's output-field inputs in step with
' its checkboxes, and creates the RFM and decile result tables in the configured database. On
' load, most field inputs are first disabled and then re-enabled from the current checkbox states,
' and the database-type label is set from the numeric code in dbFileType. After that, the checkbox
' handlers change the same controls. OutputTable1 and OutputTable2 also clear their dependent rank
' checkbox, which raises that checkbox's own handler in turn. The two table creators pick an ODBC
' or OLE DB connection from the same dbFileType code and run a dialect-specific CREATE TABLE, then
' write the fixed table and column names back into the form's field boxes.
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Friend Class AnalysisRule
    Inherits System.Windows.Forms.Form

#Region "フォーム読み込み処理"
    ''' <summary>
    ''' Runs three independent Try blocks in order: reset the fields to disabled, re-enable them
    ''' from the checkboxes, then show the database type and lay out the form. An exception in one
    ''' block is discarded and the next block still runs.
    ''' </summary>
    Private Sub AnalysisRule_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Caps how far the user can enlarge the form, to 1113 by 682 pixels; no minimum is set
        ' here.
        Me.MaximumSize = New System.Drawing.Size(1113, 682)

        ' Establishes a disabled baseline, so the next block only has to decide what to turn back
        ' on. dbRankField and dbSelectField are not touched again when chkRFM is unchecked, so
        ' they stay disabled from here.
        Try
            '起動時フィールド選択欄の選択解除
            dbRFMField_Label.Enabled = False
            dbRFMField.Enabled = False
            ' Throughout this file, a field's disable is paired with SystemColors.Control and its
            ' enable with SystemColors.Window, so the box colour follows its state; the labels
            ' only change Enabled.
            dbRFMField.BackColor = System.Drawing.SystemColors.Control
            dbRankField_Label.Enabled = False
            dbRankField.Enabled = False
            dbRankField.BackColor = System.Drawing.SystemColors.Control

            ' The separate-table group is reset here too; later it is turned back on only through
            ' OutputTable2 or OutputTable2b.
            dbRFMTableName_Label.Enabled = False
            dbRFMTableName.Enabled = False
            dbRFMTableName.BackColor = System.Drawing.SystemColors.Control
            dbRFMLinkField_Label.Enabled = False
            dbRFMLinkField.Enabled = False
            dbRFMLinkField.BackColor = System.Drawing.SystemColors.Control
            dbRFMSettingIDField_Label.Enabled = False
            dbRFMSettingIDField.Enabled = False
            dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Control
            dbRFMDateField_Label.Enabled = False
            dbRFMDateField.Enabled = False
            dbRFMDateField.BackColor = System.Drawing.SystemColors.Control
            dbRFMField2_Label.Enabled = False
            dbRFMField2.Enabled = False
            dbRFMField2.BackColor = System.Drawing.SystemColors.Control
            dbRankField2_Label.Enabled = False
            dbRankField2.Enabled = False
            dbRankField2.BackColor = System.Drawing.SystemColors.Control

            ' The select field is enabled again below only while both chkRFM and chkUseSelectField
            ' are checked.
            dbSelectField_Label.Enabled = False
            dbSelectField.Enabled = False
            dbSelectField.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception
        End Try

        Try
            ' chkRFM gates every RFM-related field; when it is off, the Else branch disables the
            ' main and separate-table fields whatever the output checkboxes say.
            If chkRFM.CheckState = System.Windows.Forms.CheckState.Checked Then
                'RFM欄の表示ON時にRFM分析のフィールド欄OFF時は、フィールド選択をOFF
                If OutputTable1.CheckState = System.Windows.Forms.CheckState.Checked Then
                    dbRFMField_Label.Enabled = True
                    dbRFMField.Enabled = True
                    dbRFMField.BackColor = System.Drawing.SystemColors.Window
                Else
                    dbRFMField_Label.Enabled = False
                    dbRFMField.Enabled = False
                    dbRFMField.BackColor = System.Drawing.SystemColors.Control
                End If

                'RFM欄の表示ON時にランク値フィールド欄OFF時は、フィールド選択をOFF
                If OutputTable1.CheckState = System.Windows.Forms.CheckState.Checked And OutputTable1b.CheckState = System.Windows.Forms.CheckState.Checked Then
                    ' The rank field needs both boxes ticked: OutputTable1 checked with
                    ' OutputTable1b unchecked leaves it disabled.
                    dbRankField_Label.Enabled = True
                    dbRankField.Enabled = True
                    dbRankField.BackColor = System.Drawing.SystemColors.Window
                Else
                    dbRankField_Label.Enabled = False
                    dbRankField.Enabled = False
                    dbRankField.BackColor = System.Drawing.SystemColors.Control
                End If

                '選択フィールドON時は、フィールド選択をON、OFF時は解除
                If chkUseSelectField.CheckState = System.Windows.Forms.CheckState.Checked Then
                    dbSelectField_Label.Enabled = True
                    dbSelectField.Enabled = True
                    dbSelectField.BackColor = System.Drawing.SystemColors.Window
                Else
                    dbSelectField_Label.Enabled = False
                    dbSelectField.Enabled = False
                    dbSelectField.BackColor = System.Drawing.SystemColors.Control
                End If

                'RFM欄の表示ON時に別声れテーブルの表示ON時は、フィールド選択をON、OFF時は解除
                If OutputTable2.CheckState = System.Windows.Forms.CheckState.Checked Then
                    ' The separate-table group follows OutputTable2 alone. dbRankField2 also needs
                    ' OutputTable2b, the same rule the runtime handlers apply.
                    dbRFMTableName_Label.Enabled = True
                    dbRFMTableName.Enabled = True
                    dbRFMTableName.BackColor = System.Drawing.SystemColors.Window
                    dbRFMLinkField_Label.Enabled = True
                    dbRFMLinkField.Enabled = True
                    dbRFMLinkField.BackColor = System.Drawing.SystemColors.Window
                    dbRFMSettingIDField_Label.Enabled = True
                    dbRFMSettingIDField.Enabled = True
                    dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Window
                    dbRFMDateField_Label.Enabled = True
                    dbRFMDateField.Enabled = True
                    dbRFMDateField.BackColor = System.Drawing.SystemColors.Window
                    dbRFMField2_Label.Enabled = True
                    dbRFMField2.Enabled = True
                    dbRFMField2.BackColor = System.Drawing.SystemColors.Window

                    'RFM欄の表示ON時に別声れテーブルのランク値表示ON時は、フィールド選択をONにする
                    If OutputTable2b.CheckState = System.Windows.Forms.CheckState.Checked Then
                        dbRankField2_Label.Enabled = True
                        dbRankField2.Enabled = True
                        dbRankField2.BackColor = System.Drawing.SystemColors.Window
                    Else
                        dbRankField2_Label.Enabled = False
                        dbRankField2.Enabled = False
                        dbRankField2.BackColor = System.Drawing.SystemColors.Control
                    End If
                Else
                    dbRFMTableName_Label.Enabled = False
                    dbRFMTableName.Enabled = False
                    dbRFMTableName.BackColor = System.Drawing.SystemColors.Control
                    dbRFMLinkField_Label.Enabled = False
                    dbRFMLinkField.Enabled = False
                    dbRFMLinkField.BackColor = System.Drawing.SystemColors.Control
                    dbRFMSettingIDField_Label.Enabled = False
                    dbRFMSettingIDField.Enabled = False
                    dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Control
                    dbRFMDateField_Label.Enabled = False
                    dbRFMDateField.Enabled = False
                    dbRFMDateField.BackColor = System.Drawing.SystemColors.Control
                    dbRFMField2_Label.Enabled = False
                    dbRFMField2.Enabled = False
                    dbRFMField2.BackColor = System.Drawing.SystemColors.Control
                    dbRankField2_Label.Enabled = False
                    dbRankField2.Enabled = False
                    dbRankField2.BackColor = System.Drawing.SystemColors.Control
                End If
            Else
                dbRFMField_Label.Enabled = False
                dbRFMField.Enabled = False
                dbRFMField.BackColor = System.Drawing.SystemColors.Control
                dbRFMTableName_Label.Enabled = False
                dbRFMTableName.Enabled = False
                dbRFMTableName.BackColor = System.Drawing.SystemColors.Control
                dbRFMLinkField_Label.Enabled = False
                dbRFMLinkField.Enabled = False
                dbRFMLinkField.BackColor = System.Drawing.SystemColors.Control
                dbRFMSettingIDField_Label.Enabled = False
                dbRFMSettingIDField.Enabled = False
                dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Control
                dbRFMDateField_Label.Enabled = False
                dbRFMDateField.Enabled = False
                dbRFMDateField.BackColor = System.Drawing.SystemColors.Control
                dbRFMField2_Label.Enabled = False
                dbRFMField2.Enabled = False
                dbRFMField2.BackColor = System.Drawing.SystemColors.Control
                dbRankField2_Label.Enabled = False
                dbRankField2.Enabled = False
                dbRankField2.BackColor = System.Drawing.SystemColors.Control
            End If

            ' The decile fields depend only on chkDecile, independent of chkRFM. Both branches set
            ' every field, so they need no baseline in the first block.
            If chkDecile.CheckState = System.Windows.Forms.CheckState.Checked Then
                dbDecileTableName_Label.Enabled = True
                dbDecileTableName.Enabled = True
                dbDecileTableName.BackColor = System.Drawing.SystemColors.Window
                dbDecileSettingIDField_Label.Enabled = True
                dbDecileSettingIDField.Enabled = True
                dbDecileSettingIDField.BackColor = System.Drawing.SystemColors.Window
                dbDecileDateField_Label.Enabled = True
                dbDecileDateField.Enabled = True
                dbDecileDateField.BackColor = System.Drawing.SystemColors.Window
                dbDecileSDateField_Label.Enabled = True
                dbDecileSDateField.Enabled = True
                dbDecileSDateField.BackColor = System.Drawing.SystemColors.Window
                dbDecileEDateField_Label.Enabled = True
                dbDecileEDateField.Enabled = True
                dbDecileEDateField.BackColor = System.Drawing.SystemColors.Window
                dbDecileZoneField_Label.Enabled = True
                dbDecileZoneField.Enabled = True
                dbDecileZoneField.BackColor = System.Drawing.SystemColors.Window
                dbDecileUCountField_Label.Enabled = True
                dbDecileUCountField.Enabled = True
                dbDecileUCountField.BackColor = System.Drawing.SystemColors.Window
                dbDecileAmountField_Label.Enabled = True
                dbDecileAmountField.Enabled = True
                dbDecileAmountField.BackColor = System.Drawing.SystemColors.Window
                dbDecileRateField_Label.Enabled = True
                dbDecileRateField.Enabled = True
                dbDecileRateField.BackColor = System.Drawing.SystemColors.Window
                dbDecileTotalRateField_Label.Enabled = True
                dbDecileTotalRateField.Enabled = True
                dbDecileTotalRateField.BackColor = System.Drawing.SystemColors.Window
            Else
                dbDecileTableName_Label.Enabled = False
                dbDecileTableName.Enabled = False
                dbDecileTableName.BackColor = System.Drawing.SystemColors.Control
                dbDecileSettingIDField_Label.Enabled = False
                dbDecileSettingIDField.Enabled = False
                dbDecileSettingIDField.BackColor = System.Drawing.SystemColors.Control
                dbDecileDateField_Label.Enabled = False
                dbDecileDateField.Enabled = False
                dbDecileDateField.BackColor = System.Drawing.SystemColors.Control
                dbDecileSDateField_Label.Enabled = False
                dbDecileSDateField.Enabled = False
                dbDecileSDateField.BackColor = System.Drawing.SystemColors.Control
                dbDecileEDateField_Label.Enabled = False
                dbDecileEDateField.Enabled = False
                dbDecileEDateField.BackColor = System.Drawing.SystemColors.Control
                dbDecileZoneField_Label.Enabled = False
                dbDecileZoneField.Enabled = False
                dbDecileZoneField.BackColor = System.Drawing.SystemColors.Control
                dbDecileUCountField_Label.Enabled = False
                dbDecileUCountField.Enabled = False
                dbDecileUCountField.BackColor = System.Drawing.SystemColors.Control
                dbDecileAmountField_Label.Enabled = False
                dbDecileAmountField.Enabled = False
                dbDecileAmountField.BackColor = System.Drawing.SystemColors.Control
                dbDecileRateField_Label.Enabled = False
                dbDecileRateField.Enabled = False
                dbDecileRateField.BackColor = System.Drawing.SystemColors.Control
                dbDecileTotalRateField_Label.Enabled = False
                dbDecileTotalRateField.Enabled = False
                dbDecileTotalRateField.BackColor = System.Drawing.SystemColors.Control
            End If
        Catch ex As Exception
        End Try

        Try
            'RFMメイン画面の二重表示防止フラグを解除
            OpenFlag = 1

            'データベースタイプの表示
            If dbFileType.Text = "" Then
                ' An empty type defaults to code 1; assigning the integer 1 to Text stores the
                ' string "1" through VB's implicit conversion.
                dbFileType.Text = 1
            End If

            ' Val reads a leading number, so "20" gives 20. Non-numeric text gives 0 and shows the
            ' Access2000-2003 label. A code outside the six listed leaves DatabaseType unchanged.
            ' The table creators below compare the raw text instead of using Val.
            Select Case Val(dbFileType.Text)
                Case 1
                    DatabaseType.Text = "Access2007-2013(*.accd*)"
                Case 0
                    DatabaseType.Text = "Access2000-2003(*.md*)"
                Case 20
                    DatabaseType.Text = "SQL Server(NT認証)"
                Case 21
                    DatabaseType.Text = "SQL Server(SQL Server認証)"
                Case 30
                    DatabaseType.Text = "Oracle"
                Case 40
                    DatabaseType.Text = "MySQL(ODBC)"
            End Select

            ' Runs last, after the type label is set, inside the same Try, so an exception from it
            ' is also discarded.
            Call setAnalysisRuleLayout()

        Catch ex As Exception
        End Try
    End Sub
#End Region

    Private Sub AnalysisRule_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears AddNewRuleFlag whenever the form closes, by any route.
        AddNewRuleFlag = 0
    End Sub

    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        ' A radio button raises CheckedChanged both when it loses and when it gains the check.
        ' This test ignores the losing call, so only the newly chosen option sets the colour and
        ' the rank text, here "1". eventSender.Checked is resolved at run time through late
        ' binding.
        If eventSender.Checked Then
            SelectColor.BackColor = System.Drawing.Color.Red
            RankValue.Text = "1"
        End If
    End Sub

    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If eventSender.Checked Then
            SelectColor.BackColor = System.Drawing.Color.Orange
            RankValue.Text = "2"
        End If
    End Sub

    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        If eventSender.Checked Then
            SelectColor.BackColor = System.Drawing.Color.Yellow
            RankValue.Text = "3"
        End If
    End Sub

    Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
        If eventSender.Checked Then
            SelectColor.BackColor = System.Drawing.Color.GreenYellow
            RankValue.Text = "4"
        End If
    End Sub

    Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
        If eventSender.Checked Then
            SelectColor.BackColor = System.Drawing.Color.LightSkyBlue
            RankValue.Text = "5"
        End If
    End Sub

#Region "RFM出力チェックBox変化時処理"
    ''' <summary>
    ''' Unchecking clears and locks the rank checkbox as well as the RFM field; checking unlocks
    ''' both.
    ''' </summary>
    Private Sub OutputTable1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OutputTable1.CheckStateChanged

        'RFM欄の出力項目を選択解除した場合、RFM欄の関連項目選択を解除
        If OutputTable1.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            dbRFMField_Label.Enabled = False
            dbRFMField.Enabled = False
            dbRFMField.BackColor = System.Drawing.SystemColors.Control

            ' Changing CheckState from checked raises OutputTable1b_CheckStateChanged, and that
            ' handler disables dbRankField. If OutputTable1b was already unchecked, no event fires
            ' and the rank field keeps its current state.
            OutputTable1b.CheckState = System.Windows.Forms.CheckState.Unchecked
            OutputTable1b.Enabled = False
        Else
            dbRFMField_Label.Enabled = True
            dbRFMField.Enabled = True
            dbRFMField.BackColor = System.Drawing.SystemColors.Window

            ' OutputTable1b is only unlocked, not re-ticked, so the rank field stays disabled
            ' until the user checks it again.
            OutputTable1b.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Mirrors OutputTable1b onto dbRankField alone without looking at OutputTable1; it relies on
    ''' OutputTable1's handler to clear this box when the parent is unchecked.
    ''' </summary>
    Private Sub OutputTable1b_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OutputTable1b.CheckStateChanged

        'ランク値の表示項目を選択解除した場合、ランク値の関連項目選択を解除
        If OutputTable1b.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            dbRankField_Label.Enabled = False
            dbRankField.Enabled = False
            dbRankField.BackColor = System.Drawing.SystemColors.Control
        Else
            dbRankField_Label.Enabled = True
            dbRankField.Enabled = True
            dbRankField.BackColor = System.Drawing.SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' When ticked, enables the separate-table group and may offer to create the result table. When
    ''' cleared, disables the group and clears OutputTable2b.
    ''' </summary>
    Private Sub OutputTable2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
Handles OutputTable2.CheckStateChanged

        If OutputTable2.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            If OutputTable2b.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                Line16.BackColor = System.Drawing.SystemColors.GrayText
                dbRFMTableName_Label.Enabled = False
                dbRFMTableName.Enabled = False
                dbRFMTableName.BackColor = System.Drawing.SystemColors.Control
                dbRFMLinkField_Label.Enabled = False
                dbRFMLinkField.Enabled = False
                dbRFMLinkField.BackColor = System.Drawing.SystemColors.Control
                dbRFMSettingIDField_Label.Enabled = False
                dbRFMSettingIDField.Enabled = False
                dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Control
                dbRFMDateField_Label.Enabled = False
                dbRFMDateField.Enabled = False
                dbRFMDateField.BackColor = System.Drawing.SystemColors.Control
                dbRFMField2_Label.Enabled = False
                dbRFMField2.Enabled = False
                dbRFMField2.BackColor = System.Drawing.SystemColors.Control
                dbRankField2_Label.Enabled = False
                dbRankField2.Enabled = False
                dbRankField2.BackColor = System.Drawing.SystemColors.Control
            Else
                dbRFMField2_Label.Enabled = False
                dbRFMField2.Enabled = False
                dbRFMField2.BackColor = System.Drawing.SystemColors.Control
            End If

            OutputTable2b.CheckState = System.Windows.Forms.CheckState.Unchecked
            OutputTable2b.Enabled = False
        Else
            ' Enables the group except dbRankField2, which is left to OutputTable2b's handler;
            ' OutputTable2b is unlocked but not re-ticked.
            Line16.BackColor = System.Drawing.SystemColors.WindowText
            dbRFMTableName_Label.Enabled = True
            dbRFMTableName.Enabled = True
            dbRFMTableName.BackColor = System.Drawing.SystemColors.Window
            dbRFMLinkField_Label.Enabled = True
            dbRFMLinkField.Enabled = True
            dbRFMLinkField.BackColor = System.Drawing.SystemColors.Window
            dbRFMSettingIDField_Label.Enabled = True
            dbRFMSettingIDField.Enabled = True
            dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Window
            dbRFMDateField_Label.Enabled = True
            dbRFMDateField.Enabled = True
            dbRFMDateField.BackColor = System.Drawing.SystemColors.Window
            dbRFMField2_Label.Enabled = True
            dbRFMField2.Enabled = True
            dbRFMField2.BackColor = System.Drawing.SystemColors.Window
            OutputTable2b.Enabled = True

            ' The prompt appears only while the form is visible, so state set while hidden opens
            ' no dialog. It is offered only when no table name is filled in. RFM_tb_create asks
            ' its own confirmation, so two Yes answers are needed before anything is created.
            If Not Me.Visible Then
            ElseIf String.IsNullOrEmpty(dbRFMTableName.Text) AndAlso MessageBox.Show("分析結果テーブルを作成しますか",
                  _AssemblyName, MessageBoxButtons.YesNo, _
                  MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                Call RFM_tb_create()

            End If

        End If
    End Sub

    '分析結果のテーブル作成-----------------------------------------------------------
    Private Sub RFM_tb_create()
        ' Confirms with the user, opens a connection for the current provider, and runs the CREATE
        ' TABLE for the current dbFileType. It then fills the separate-table field boxes with the
        ' new table and column names.
        Dim tsql As String = Nothing
        Dim cn As DbConnection = Nothing
        Dim cm As DbCommand

        '問い合わせ
        If MessageBox.Show("設定のデータベースにRFM分析用の結果出力テーブルを生成しますか。",
                        _AssemblyName, MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            ' Only the exact text "40" selects ODBC. Every other value, including Oracle's "30"
            ' and unknown codes, uses OLE DB with the same connection string. Text such as " 40"
            ' would not match here, although Val reads it as 40 at load.
            If dbFileType.Text = "40" Then
                cn = New System.Data.Odbc.OdbcConnection(setdbConnectionString())
                cm = New System.Data.Odbc.OdbcCommand()
            Else
                cn = New System.Data.OleDb.OleDbConnection(setdbConnectionString())
                cm = New System.Data.OleDb.OleDbCommand()
            End If
        End If

        ' Any failure, such as a connection error or an existing table, shows the error and leaves
        ' without filling in the field names. Only the MySQL statement uses IF NOT EXISTS, so running it
        ' again fails in every other dialect.
        Try
            ' The connection and command are created before the Try, so the Finally below always
            ' has a connection to dispose.
            cm.Connection = cn
            cn.Open()

            ' データベースタイプの表示
            Select Case dbFileType.Text
                ' Access: ランク値 is Text(1) and holds a single character.
                Case "0", "1"
                    tsql = "CREATE TABLE 分析結果 " &
                    "(設定名ID int NULL, " &
                    "顧客ID int NULL, " &
                    "分析日 DateTime NULL, " &
                    "RFM値 int NULL, " &
                    "ランク値 Text (1) NULL)"

                ' SQL Server creates the table in the dbo schema on the PRIMARY filegroup.
                Case "20", "21" 'sql server
                    tsql = "CREATE TABLE [dbo].[分析結果](" &
                    "[設定名ID] [int] NULL, " &
                    "[顧客ID] [int] NULL, " &
                    "[分析日] [datetime] NULL, " &
                    "[RFM値] [int] NULL, " &
                    "[ランク値] [nvarchar](1) NULL " &
                    ") ON [PRIMARY]"

                ' In Oracle, RFM値 is NUMBER(3), which allows at most three digits: 999 fits but
                ' 1000 is rejected.
                Case "30" 'oracle
                    tsql = "CREATE TABLE 分析結果 " &
                    "(設定名ID NUMBER(20), " &
                    "顧客ID NUMBER(20), " &
                    "分析日 DATE, " &
                    "RFM値 NUMBER(3), " &
                    "ランク値 VARCHAR2(1))"

                ' The MySQL table lists 顧客ID before 設定名ID, an order that differs from the other
                ' dialects.
                Case "40" 'MySQL
                    tsql = "CREATE TABLE IF NOT EXISTS `分析結果` (" &
                    "`顧客ID` INT, " &
                    "`設定名ID` INT, " &
                    "`分析日` DATE, " &
                    "`RFM値` INT NULL, " &
                    "`ランク値` CHAR( 1 ) NULL " &
                    ") COMMENT = '分析結果出力テーブル';"

            End Select
            'テーブル作成
            If Not IsNothing(tsql) Then
                ' tsql stays Nothing when dbFileType matches no case. Nothing is then executed and
                ' no error is raised, and the field names below are still written although no
                ' table was created.
                cm.CommandText = tsql
                cm.ExecuteNonQuery()
            End If

        Catch ex As Exception
            ' Exit Sub skips filling in the names, but the Finally block still runs and disposes
            ' the connection.
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cn.Dispose()
        End Try
        '作成したテーブルから使用するテーブル名を設定
        dbRFMTableName.Text = "分析結果"
        ' These names match the columns in the CREATE statements above, so the separate-table
        ' fields point at the new table.
        dbRFMLinkField.Text = "顧客ID"
        dbRFMSettingIDField.Text = "設定名ID"
        dbRFMDateField.Text = "分析日"
        dbRFMField2.Text = "RFM値"
        dbRankField2.Text = "ランク値"

    End Sub


    '分析結果のテーブル作成-----------------------------------------------------------
    Private Sub DEC_tb_create()
        ' Follows the same flow as RFM_tb_create (confirm, choose provider, create, fill names)
        ' for the decile result table.
        Dim tsql As String = Nothing
        Dim cn As DbConnection = Nothing
        Dim cm As DbCommand

        '問い合わせ
        If MessageBox.Show("設定のデータベースにデシル分析用の結果出力テーブルを生成しますか。",
                        _AssemblyName, MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            ' Makes the same exact-text provider choice as RFM_tb_create: "40" uses ODBC and
            ' anything else uses OLE DB.
            If dbFileType.Text = "40" Then
                cn = New System.Data.Odbc.OdbcConnection(setdbConnectionString())
                cm = New System.Data.Odbc.OdbcCommand()
            Else
                cn = New System.Data.OleDb.OleDbConnection(setdbConnectionString())
                cm = New System.Data.OleDb.OleDbCommand()
            End If
        End If

        Try
            cm.Connection = cn
            cn.Open()

            ' データベースタイプの表示
            Select Case dbFileType.Text
                ' The ratio columns are floating-point in Access and SQL Server, so they can hold a
                ' fractional ratio such as 12.5.
                Case "0", "1"
                    ' 購買額小計 is a 32-bit int in Access, SQL Server and MySQL, so a subtotal above
                    ' 2,147,483,647 does not fit; Oracle's NUMBER(20) allows up to 20 digits.
                    tsql = "CREATE TABLE デシル分析結果 " &
                    "(設定名ID int NULL," &
                    "分析日 DateTime NULL," &
                    "期間開始日 DateTime NULL," &
                    "期間終了日 DateTime NULL, " &
                    "デシル区分 int NULL, " &
                    "顧客数 int NULL, " &
                    "購買額小計 int NULL, " &
                    "構成比率 Double NULL, " &
                    "累積比率 Double NULL)"

                Case "20", "21" 'sql server
                    tsql = "CREATE TABLE [dbo].[デシル分析結果](" &
                    "[設定名ID] [int] NULL, " &
                    "[分析日] [datetime] NULL, " &
                    "[期間開始日] [datetime] NULL, " &
                    "[期間終了日] [datetime] NULL, " &
                    "[デシル区分] [int] NULL, " &
                    "[顧客数] [int] NULL, " &
                    "[購買額小計] [int] NULL, " &
                    "[構成比率] [float] NULL, " &
                    "[累積比率] [float] NULL" &
                    ") ON [PRIMARY]"

                ' In Oracle, デシル区分 is NUMBER(2), so a value of 10 fits but 100 is rejected. The
                ' ratio columns are NUMBER with no precision and keep fractional values.
                Case "30" 'oracle
                    tsql = "CREATE TABLE デシル分析結果 " &
                    "(設定名ID NUMBER(20)," &
                    "分析日 DATE," &
                    "期間開始日 DATE," &
                    "期間終了日 DATE, " &
                    "デシル区分 NUMBER(2), " &
                    "顧客数 NUMBER(20), " &
                    "購買額小計 NUMBER(20), " &
                    "構成比率 NUMBER, " &
                    "累積比率 NUMBER)"

                ' The ratios are DOUBLE here, like the floating-point columns of Access and SQL Server.
                Case "40" 'MySQL
                    tsql = "CREATE TABLE IF NOT EXISTS `デシル分析結果` (" &
                    "`設定名ID` INT, " &
                    "`分析日` DATE, " &
                    "`期間開始日` DATE NULL, " &
                    "`期間終了日` DATE NULL, " &
                    "`デシル区分` INT NULL, " &
                    "`顧客数` INT NULL, " &
                    "`購買額小計` INT NULL, " &
                    "`構成比率` DOUBLE NULL, " &
                    "`累積比率` DOUBLE NULL) COMMENT =  'デシル分析結果出力テーブル';"

            End Select
            'テーブル作成
            If Not IsNothing(tsql) Then
                ' As in RFM_tb_create, an unmatched dbFileType runs nothing, and the decile field
                ' names are still written.
                cm.CommandText = tsql
                cm.ExecuteNonQuery()
            End If

        Catch ex As Exception
            ' On failure the error text is shown and the decile boxes are left as they were; the
            ' Finally still disposes the connection.
            MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cn.Dispose()
        End Try
        '作成したテーブルから使用するテーブル名を設定
        dbDecileTableName.Text = "デシル分析結果"
        ' The names are written whether or not the decile boxes are currently enabled; chkDecile
        ' controls only whether the boxes can be edited.
        dbDecileSettingIDField.Text = "設定名ID"
        dbDecileDateField.Text = "分析日"
        dbDecileSDateField.Text = "期間開始日"
        dbDecileEDateField.Text = "期間終了日"
        dbDecileZoneField.Text = "デシル区分"
        dbDecileUCountField.Text = "顧客数"
        dbDecileAmountField.Text = "購買額小計"
        dbDecileRateField.Text = "構成比率"
        dbDecileTotalRateField.Text = "累積比率"

    End Sub

    Private Sub OutputTable2b_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OutputTable2b.CheckStateChanged

        ' This branch is the path taken when OutputTable2's handler clears this box. With
        ' OutputTable2 also unchecked, the whole group is disabled; otherwise only dbRankField2
        ' is.
        If OutputTable2b.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            If OutputTable2.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                Line16.BackColor = System.Drawing.SystemColors.GrayText
                dbRFMTableName_Label.Enabled = False
                dbRFMTableName.Enabled = False
                dbRFMTableName.BackColor = System.Drawing.SystemColors.Control
                dbRFMLinkField_Label.Enabled = False
                dbRFMLinkField.Enabled = False
                dbRFMLinkField.BackColor = System.Drawing.SystemColors.Control
                dbRFMSettingIDField_Label.Enabled = False
                dbRFMSettingIDField.Enabled = False
                dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Control
                dbRFMDateField_Label.Enabled = False
                dbRFMDateField.Enabled = False
                dbRFMDateField.BackColor = System.Drawing.SystemColors.Control
                dbRFMField2_Label.Enabled = False
                dbRFMField2.Enabled = False
                dbRFMField2.BackColor = System.Drawing.SystemColors.Control
                dbRankField2_Label.Enabled = False
                dbRankField2.Enabled = False
                dbRankField2.BackColor = System.Drawing.SystemColors.Control
            Else
                dbRankField2_Label.Enabled = False
                dbRankField2.Enabled = False
                dbRankField2.BackColor = System.Drawing.SystemColors.Control
            End If
        Else
            ' Enables the group and dbRankField2 but not dbRFMField2, which keeps whatever
            ' OutputTable2's handler set. Unlike OutputTable2, ticking this box never offers to
            ' create a table.
            Line16.BackColor = System.Drawing.SystemColors.WindowText
            dbRFMTableName_Label.Enabled = True
            dbRFMTableName.Enabled = True
            dbRFMTableName.BackColor = System.Drawing.SystemColors.Window
            dbRFMLinkField_Label.Enabled = True
            dbRFMLinkField.Enabled = True
            dbRFMLinkField.BackColor = System.Drawing.SystemColors.Window
            dbRFMSettingIDField_Label.Enabled = True
            dbRFMSettingIDField.Enabled = True
            dbRFMSettingIDField.BackColor = System.Drawing.SystemColors.Window
            dbRFMDateField_Label.Enabled = True
            dbRFMDateField.Enabled = True
            dbRFMDateField.BackColor = System.Drawing.SystemColors.Window
            dbRankField2_Label.Enabled = True
            dbRankField2.Enabled = True
            dbRankField2.BackColor = System.Drawing.SystemColors.Window
        End If

    End Sub
#End Region

End Class
