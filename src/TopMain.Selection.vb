Option Strict Off
Option Explicit On
Partial Friend Class TopMain
    Inherits System.Windows.Forms.Form

#Region "セルの選択"

    '''<summary>
    '''セル1つの選択を切り替える（RLabel_Click などが1行分でするのと同じ）
    '''</summary>
    Private Sub btn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn.Click
        Dim BtnIndex As Short
        ' The index of the clicked button encodes rank digits R, F and M in decimal, e.g. index
        ' 241 is R=2, F=4, M=1.
        BtnIndex = btn.GetIndex(eventSender)

        ' With no analysis setting chosen, the click changes neither the selection nor the colour.
        If SelectRule.Text = "" Then
            Exit Sub
        End If

        ' The Control back colour also marks a cell as unselected. One click sets b to 1 and
        ' colours the cell; a second click resets both.
        If btn(BtnIndex).BackColor = SystemColors.Control Then
            b(BtnIndex) = 1
            ' The index is split back into its digits to look up the cell's rank for the current
            ' setting. For example, 241 reads a(2, 4, 1, ArrangeNumber), and CellColor turns that
            ' rank into a colour.
            btn(BtnIndex).BackColor = CellColor(a(BtnIndex \ 100, (BtnIndex \ 10) Mod 10, BtnIndex Mod 10, ArrangeNumber))
        Else
            b(BtnIndex) = 0
            btn(BtnIndex).BackColor = SystemColors.Control
        End If
    End Sub

    '''<summary>
    '''Rank A～E（1～5）：チェックでそのランクのセルをすべて選択し、チェックを外すと選択を解除する
    '''</summary>
    Private Sub rank_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rank.CheckStateChanged
        Dim Index As Short
        Dim BtnIndex As Short
        Dim R, F, M As Byte
        ' Index is the rank number, 1 to 5, of the checkbox that changed.
        Index = rank.GetIndex(eventSender)

        If SelectRule.Text = "" Then
            Exit Sub
        End If

        ' All 125 cells are walked, but only cells whose rank for the current setting equals Index
        ' are changed; cells of other ranks keep their state.
        For R = 1 To 5
            For F = 1 To 5
                For M = 1 To 5
                    If a(R, F, M, ArrangeNumber) = Index Then
                        ' The three Byte digits are joined as text and converted to Short, e.g. 3,
                        ' 1, 5 gives 315.
                        BtnIndex = R & F & M
                        ' Unchecking clears every cell of this rank, including cells selected one
                        ' at a time through btn_Click.
                        If rank(Index).CheckState = CheckState.Checked Then
                            b(BtnIndex) = 1
                            btn(BtnIndex).BackColor = CellColor(Index)
                        Else
                            b(BtnIndex) = 0
                            btn(BtnIndex).BackColor = SystemColors.Control
                        End If
                    End If
                Next M
            Next F
        Next R
    End Sub

    '''<summary>
    '''選択したセルの色：ランク1～5は固定色、それ以外は SelectColor の色
    '''</summary>
    Private Function CellColor(ByVal RankValue As Byte) As Color
        ' Any rank outside 1 to 5, including 0, takes the colour currently shown on SelectColor.
        Select Case RankValue
            Case 1
                Return Color.Red
            Case 2
                Return Color.Orange
            Case 3
                Return Color.Yellow
            Case 4
                Return Color.GreenYellow
            Case 5
                Return Color.LightSkyBlue
            Case Else
                Return SelectColor.BackColor
        End Select
    End Function

    '''<summary>
    '''選択をすべてクリアする（ランク指定・セルの選択と色）
    '''</summary>
    Private Sub TopMainAllClear()
        Dim i As Short
        Dim R, F, M As Byte

        ' Setting Checked to False raises rank_CheckStateChanged for each box that was checked.
        ' The loop below then clears all 125 cells anyway.
        For i = 1 To 5
            rank(i).Checked = False
        Next i

        For R = 1 To 5
            For F = 1 To 5
                For M = 1 To 5
                    ' b and btn are indexed by the three-digit code from 111 to 555, and only
                    ' those indices are reset here.
                    b(R & F & M) = 0
                    btn(R & F & M).BackColor = SystemColors.Control
                Next M
            Next F
        Next R
    End Sub

#End Region

#Region "閲覧表示"

    '''<summary>
    '''選択したセルの顧客を一覧に表示する。出力の種類・日付の選択とSQLはCSV出力と同じ
    '''</summary>
    Private Sub AnalysisListView()
        ' The CSV export routine is called with True. The grid is bound only when dtSetResult
        ' holds a "Result" table; otherwise the grid and the count are left as they were.
        AnalysisListExport(True)

        If dtSetResult.Tables.Contains("Result") Then
            DataGridView1.DataSource = dtSetResult.Tables("Result")
            SelectRecordCount.Text = "表示件数：" & dtSetResult.Tables("Result").Rows.Count & "件"
        End If
        ' The cursor is reset whether or not a result table was found.
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    '''<summary>
    '''一覧の顧客をクリックすると、その顧客の購買履歴を開く
    '''</summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' 見出しの行と、顧客IDの列がない一覧（デシル分析結果）は対象外
        If e.RowIndex < 0 OrElse Not DataGridView1.Columns.Contains(MainLinkField) Then
            Exit Sub
        End If

        ' Any exception from reading the cell or from the dialog is caught, and the click then has
        ' no further effect.
        Try
            ' The customer ID reaches the dialog only through SelectID, which is set before the
            ' dialog is created.
            SelectID = CStr(DataGridView1.Rows(e.RowIndex).Cells(MainLinkField).Value)
            ' Using disposes of the dialog once it closes.
            Using f As New ChartPersonal
                f.ShowDialog()
            End Using
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
