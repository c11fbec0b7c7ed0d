' Opens result charts, toggles highlighting on the 5×5×5 grid of cell buttons from its row labels,
' and starts an analysis run. Every handler first needs a rule name in SelectRule. Chart commands
' pick a form from OutputFlag, StateRFM and StateDecile, then read dates that a modal dialog
' leaves in shared fields. The start command asks the user to confirm, after counting any stored
' results for the same end date when OutputFlag is 2 or 3. It then locks the menus and runs
' AnalysisProcess synchronously behind a progress bar.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Math
Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OutputFlag 1 opens the count chart directly, or asks Yes/No between it and the decile chart
    ''' when decile analysis is on. Every other OutputFlag value goes through DialogChart, and that
    ''' dialog's selected tab decides between the group chart and the decile chart.
    ''' </summary>
    Public Sub mnuTargetChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTargetChart.Click, ToolStripButton6.Click
        If SelectRule.Text = "" Then
            Call MessageBox.Show("分析設定名を選択してください", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' With both analyses off there is nothing to chart, so no dialog is shown.
        If StateRFM = 0 And StateDecile = 0 Then
            Call MessageBox.Show("分析設定でRFM分析・デシル分析が共に無効になっています。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If OutputFlag = 1 And StateDecile = 0 Then
            Cursor.Current = Cursors.WaitCursor
            ChartCount.Show()
            Cursor.Current = Cursors.Default

        ElseIf OutputFlag = 1 And StateDecile = 1 Then
            If MessageBox.Show("RFM分析チャートを表示する場合は、[はい(Y)]を" & _
                        vbCrLf & "デシル分析チャートを表示する場合は、[いいえ(N)]を" & _
                        vbCrLf & "クリックしてください。", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                ChartCount.Show()
                Cursor.Current = Cursors.Default
            Else
                Cursor.Current = Cursors.WaitCursor
                DialogChartDecile.ShowDialog()
                Cursor.Current = Cursors.Default
                ' The dialog returns its period through dtStartDate and dtEndDate. If either still
                ' equals the zero time value, the decile chart is not opened.
                If dtStartDate = CDate("0:00:00") Or dtEndDate = CDate("0:00:00") Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                ChartDecile.Show()
            End If
        Else
            ' DialogChart is modal, so its TabControl1 selection and the dates it sets are read
            ' only after it closes. Tab 0 needs dtmChartDate and tab 1 needs both period dates.
            DialogChart.ShowDialog()
            Cursor.Current = Cursors.WaitCursor
            If DialogChart.TabControl1.SelectedIndex = 0 Then
                If dtmChartDate = CDate("0:00:00") Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                ChartGroup.Show()
            ElseIf DialogChart.TabControl1.SelectedIndex = 1 Then
                If dtStartDate = CDate("0:00:00") Or dtEndDate = CDate("0:00:00") Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                ChartDecile.Show()
            End If
            ' Also reached when the selected tab is neither 0 nor 1, in which case no chart opens.
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Sub mnuTargetSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTargetSelect.Click
        Try

            ' Any exception from the selection routine is shown in a message box instead of
            ' escaping the click handler.
            AnalysisTargetSelect()

        Catch ex As Exception
            Call MessageBox.Show(ex.Message, _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles one whole plane of the grid. The clicked label fixes the first digit of each button
    ''' index, and the loops visit the 25 buttons for the other two digits. Labels 5 to 9 map in
    ''' reverse to values 5 to 1, and any other label index does nothing.
    ''' </summary>
    Private Sub RLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RLabel.Click
        Dim Index As Short
        Dim BtnIndex As Short
        Dim R, F, M As Byte
        Dim No As Short
        Index = RLabel.GetIndex(eventSender)

        If SelectRule.Text = "" Then
            Exit Sub
        End If
        ' ArrangeNumber becomes the last subscript of a, so the colours shown follow the current
        ' arrangement.
        No = ArrangeNumber

        Select Case Index
            Case 5
                R = 5
            Case 6
                R = 4
            Case 7
                R = 3
            Case 8
                R = 2
            Case 9
                R = 1
            Case Else
                Exit Sub
        End Select

        For F = 1 To 5
            For M = 1 To 5
                ' The three digits are joined as text and converted to a Short on assignment under
                ' Option Strict Off. For example, R=3, F=2, M=5 gives the string "325", which
                ' becomes button 325.
                BtnIndex = R & F & M
                ' Each button flips on its own state. A button at the default control colour gets
                ' coloured, and any other is reset, so buttons already coloured in the plane end
                ' up reset while the rest get coloured.
                If btn(BtnIndex).BackColor = SystemColors.Control Then
                    b(BtnIndex) = 1
                    ' Values 1 to 5 get fixed colours from red to light sky blue. Anything else,
                    ' including 0, takes the colour currently shown in SelectColor.
                    Select Case a(R, F, M, No)
                        Case 1
                            btn(BtnIndex).BackColor = Color.Red
                        Case 2
                            btn(BtnIndex).BackColor = Color.Orange
                        Case 3
                            btn(BtnIndex).BackColor = Color.Yellow
                        Case 4
                            btn(BtnIndex).BackColor = Color.GreenYellow
                        Case 5
                            btn(BtnIndex).BackColor = Color.LightSkyBlue
                        Case Else
                            btn(BtnIndex).BackColor = SelectColor.BackColor
                    End Select
                Else
                    b(BtnIndex) = 0
                    btn(BtnIndex).BackColor = SystemColors.Control
                End If
            Next M
        Next F

    End Sub

    ''' <summary>
    ''' Same toggle as RLabel_Click, but on the middle digit. Label indices 5 to 29 form five blocks
    ''' of five, and the position inside a block picks the digit. For example, index 12 is third in
    ''' its block, so G=3 and buttons 131 through 535 with middle digit 3 are toggled.
    ''' </summary>
    Private Sub FLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FLabel.Click
        Dim Index As Short
        Dim BtnIndex As Short
        Dim F, G, H As Byte
        Dim No As Short
        Index = FLabel.GetIndex(eventSender)

        If SelectRule.Text = "" Then
            Exit Sub
        End If
        No = ArrangeNumber

        Select Case Index
            Case 5, 10, 15, 20, 25
                G = 5
            Case 6, 11, 16, 21, 26
                G = 4
            Case 7, 12, 17, 22, 27
                G = 3
            Case 8, 13, 18, 23, 28
                G = 2
            Case 9, 14, 19, 24, 29
                G = 1
            Case Else
                Exit Sub
        End Select

        For F = 1 To 5
            For H = 1 To 5
                ' Here F loops over the first digit and H over the last, while G holds the clicked
                ' middle digit.
                BtnIndex = F & G & H
                If btn(BtnIndex).BackColor = SystemColors.Control Then
                    b(BtnIndex) = 1
                    Select Case a(F, G, H, No)
                        Case 1
                            btn(BtnIndex).BackColor = Color.Red
                        Case 2
                            btn(BtnIndex).BackColor = Color.Orange
                        Case 3
                            btn(BtnIndex).BackColor = Color.Yellow
                        Case 4
                            btn(BtnIndex).BackColor = Color.GreenYellow
                        Case 5
                            btn(BtnIndex).BackColor = Color.LightSkyBlue
                        Case Else
                            btn(BtnIndex).BackColor = SelectColor.BackColor
                    End Select
                Else
                    b(BtnIndex) = 0
                    btn(BtnIndex).BackColor = SystemColors.Control
                End If
            Next H
        Next F

    End Sub

    ''' <summary>
    ''' Same toggle on the last digit: labels 5 to 9 give M from 5 down to 1, and G and H supply the
    ''' first two digits. For example, label 7 toggles buttons ending in 3, from 113 to 553.
    ''' </summary>
    Private Sub MLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MLabel.Click
        Dim Index As Short
        Dim BtnIndex As Short
        Dim M, G, H As Byte
        Dim No As Short
        Index = MLabel.GetIndex(eventSender)

        If SelectRule.Text = "" Then
            Exit Sub
        End If
        No = ArrangeNumber

        Select Case Index
            Case 5
                M = 5
            Case 6
                M = 4
            Case 7
                M = 3
            Case 8
                M = 2
            Case 9
                M = 1
            Case Else
                Exit Sub
        End Select

        For G = 1 To 5
            For H = 1 To 5
                BtnIndex = G & H & M
                If btn(BtnIndex).BackColor = SystemColors.Control Then
                    b(BtnIndex) = 1
                    Select Case a(G, H, M, No)
                        Case 1
                            btn(BtnIndex).BackColor = Color.Red
                        Case 2
                            btn(BtnIndex).BackColor = Color.Orange
                        Case 3
                            btn(BtnIndex).BackColor = Color.Yellow
                        Case 4
                            btn(BtnIndex).BackColor = Color.GreenYellow
                        Case 5
                            btn(BtnIndex).BackColor = Color.LightSkyBlue
                        Case Else
                            btn(BtnIndex).BackColor = SelectColor.BackColor
                    End Select
                Else
                    b(BtnIndex) = 0
                    btn(BtnIndex).BackColor = SystemColors.Control
                End If
            Next H
        Next G

    End Sub

    '分析処理を開始
    Sub mnuAnalysisStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAnalysisStart.Click
        ' Count stays 0 unless OutputFlag is 2 or 3, where it holds the rows already stored for
        ' this setting and end date.
        Dim SQL As String = ""
        Dim Count As Integer
        Dim cn As DbConnection
        Dim cm As DbCommand

        If SelectRule.Text = "" Then
            Call MessageBox.Show("分析設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If OutputFlag = 2 Or OutputFlag = 3 Then

            '分析対象期間の設定画面
            AnalysisStartFlag = 0
            ' AnalysisStartFlag is cleared before the modal dialog, so the run continues only if
            ' the dialog leaves it nonzero.
            DialogAnalysis.ShowDialog()
            If AnalysisStartFlag = 0 Then Exit Sub

            ' FileType "40" uses ODBC and every other type uses OLE DB, both handled through the
            ' DbConnection and DbCommand base types.
            If FileType = "40" Then
                cn = New System.Data.Odbc.OdbcConnection(setConnectionString)
                cm = New System.Data.Odbc.OdbcCommand
            Else
                cn = New System.Data.OleDb.OleDbConnection(setConnectionString)
                cm = New System.Data.OleDb.OleDbCommand
            End If


            Select Case FileType 'データベースの種類
                ' The query text depends on the database type. Types 0 and 1 use a bracketed table
                ' name and a #-delimited date as in Access SQL, while the others use a quoted date
                ' string. Cid and AnalysisEndDate are concatenated straight into the text.
                Case "0", "1"
                    SQL = "SELECT Count(*) FROM [" & Trim(RFMTableName) _
                        & "] WHERE " & RFMSettingIDField & "=" & Cid _
                        & " AND " & RFMDateField & "=#" & AnalysisEndDate & "#"
                Case "20", "21"
                    SQL = "SELECT Count(*) FROM " & Trim(RFMTableName) _
                        & " WHERE " & RFMSettingIDField & "=" & Cid _
                        & " AND " & RFMDateField & "= '" & AnalysisEndDate & "'"
                Case "30"
                    SQL = "SELECT Count(*) FROM " & Trim(RFMTableName) _
                                    & " WHERE " & RFMSettingIDField & "=" & Cid _
                                    & " AND " & RFMDateField & "= '" & AnalysisEndDate & "'"
                Case "40", "41"
                    SQL = "SELECT Count(*) FROM " & Trim(RFMTableName) _
                        & " WHERE " & RFMSettingIDField & "=" & Cid _
                        & " AND " & RFMDateField & "= '" & AnalysisEndDate & "'"
                Case "50", "51"
                    SQL = "SELECT Count(*) FROM " & Trim(RFMTableName) _
                        & " WHERE " & RFMSettingIDField & "=" & Cid _
                        & " AND " & RFMDateField & "= '" & AnalysisEndDate & "'"
            End Select


            cm.Connection = cn
            ' Finally closes the connection and disposes the command even if opening or querying
            ' throws. The exception still propagates out of the handler.
            Try
                cn.Open()
                cm.CommandText = SQL
                ' ExecuteScalar returns an Object, which is narrowed to Integer implicitly under
                ' Option Strict Off.
                Count = cm.ExecuteScalar
            Finally
                cn.Close()
                cm.Dispose()
            End Try

            If Count = 0 Then
                If MessageBox.Show("分析を開始してよろしいですか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            ElseIf Count > 0 Then

                If MessageBox.Show("この設定は、今回と同じ" & AnalysisEndDate & "に分析を行っています。" _
                        & vbCrLf & AnalysisEndDate & "の分析結果を削除し新たに分析を開始してよろしいですか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                ' Old results for that end date are deleted only after the user agrees, and before
                ' the new analysis runs.
                Call DelRFMFieldValue(AnalysisEndDate)
            End If

        ElseIf OutputFlag = 1 Then
            ' OutputFlag 1 checks the stored strLastUpdate instead of querying the table.
            ' DateValue makes the comparison ignore any time part. An OutputFlag other than 1, 2
            ' or 3 reaches the analysis with no confirmation prompt.
            If strLastUpdate = "" Then
                If MessageBox.Show("分析を開始してよろしいですか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
            ElseIf DateValue(strLastUpdate) = DateValue(CStr(AnalysisEndDate)) Then

                If MessageBox.Show("この設定は、今回と同じ" & CStr(DateValue(strLastUpdate)) & "に分析を行っています。" _
                    & vbCrLf & "前回の分析結果に上書きすることになりますが、分析を開始してよろしいですか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
                    System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            ElseIf strLastUpdate <> "" Then
                If MessageBox.Show("この設定は、" & CStr(DateValue(strLastUpdate)) & "に分析を行っています。" _
                        & vbCrLf & "分析を開始してよろしいですか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            Else
                If MessageBox.Show("分析を開始してよろしいですか？", _AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
            End If

        End If


        'ボタンメニューの使用不可設定
        ToolStripButton1.Enabled = False
        ToolStripButton2.Enabled = True
        ToolStripButton3.Enabled = False
        ToolStripButton4.Enabled = False
        ToolStripButton5.Enabled = False
        ToolStripButton6.Enabled = False
        ToolStripButton7.Enabled = False

        'メニュー・入力の使用不可設定
        mnuFile.Enabled = False
        mnuView.Enabled = False
        mnuAnalysisStart.Enabled = False
        mnuSetUp.Enabled = False
        mnuReg.Enabled = False
        mnuStop.Enabled = True
        mnuDelete.Enabled = False
        ' StopFlag is set to 0 before each run. mnuStop and ToolStripButton2 are the only commands
        ' left enabled while AnalysisProcess runs.
        StopFlag = 0

        LastUpdate.Visible = False
        TotalCount.Visible = False
        TargetCount.Visible = False
        OtherCount.Visible = False
        ProgressBar1.Visible = True

        Cursor.Current = Cursors.WaitCursor

        ' AnalysisProcess is called directly on the UI thread, so the labels and menus are
        ' restored only after it returns.
        Call AnalysisProcess()
        Cursor.Current = Cursors.Default

        ProgressBar1.Visible = False
        LastUpdate.Visible = True
        TotalCount.Visible = True
        TargetCount.Visible = True
        OtherCount.Visible = True

        ' The summary labels are made visible again before AnalysisResultDisplay fills in the new
        ' results.
        Call AnalysisResultDisplay()

        'ボタンメニューの使用可設定
        ToolStripButton1.Enabled = True
        ToolStripButton2.Enabled = True
        ToolStripButton3.Enabled = True
        ToolStripButton4.Enabled = True
        ToolStripButton5.Enabled = True
        ToolStripButton6.Enabled = True
        ToolStripButton7.Enabled = True

        'メニュー・入力の使用可設定
        mnuFile.Enabled = True
        mnuView.Enabled = True
        mnuAnalysisStart.Enabled = True
        mnuSetUp.Enabled = True
        mnuReg.Enabled = True
        mnuStop.Enabled = True
        mnuDelete.Enabled = True

    End Sub

End Class
