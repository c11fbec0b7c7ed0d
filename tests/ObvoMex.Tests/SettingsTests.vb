' Analysis settings: the setting list (AnalysisList) and editor (AnalysisRule) opened from
' 設定 > 分析設定, the rank grid a(,,,slot) that belongs to each setting, and the choice in SelectRule
' that loads a setting into the globals.
Imports System.Reflection

Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' The default instance. It is disposed after each test, so the next access creates a new form.
    ''' </summary>
    Private ReadOnly main As TopMain = ObvoMex.My.MyProject.Forms.TopMain

    Public Sub New()
        ' xUnit makes a new instance for each test, so this runs before every test. It empties
        ' every slot up to ARRAY_MAX and all grids.
        ResetRegistry()
        For k As Short = 0 To ARRAY_MAX
            AnalysisRuleName(k) = "" : ConID(k) = 0
        Next
        Array.Clear(a, 0, a.Length)
        ' RuleCount -1 stands for no stored setting, as EmptyNameIsRefusedAndNothingIsSaved
        ' checks.
        RuleCount = -1 : ArrangeNumber = 0 : Cid = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dropping the default instances means the next test's dialogs start from new forms, not
        ' from controls left by this one.
        ObvoMex.My.MyProject.Forms.AnalysisRule = Nothing
        ObvoMex.My.MyProject.Forms.AnalysisList = Nothing
        main.Dispose()
    End Sub

    ' ---- helpers ----

    ''' <summary>An action for the open list: act, then close the list (its FormClosed saves and refills SelectRule).</summary>
    Private Shared Function InList(act As Action(Of AnalysisList)) As Action(Of Form)
        ' BeginInvoke defers the action until the modal list is running. Closing the list
        ' afterwards triggers its FormClosed, which saves and refills SelectRule.
        Return Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                          act(DirectCast(f, AnalysisList))
                                                          f.Close()
                                                      End Sub))
    End Function

    Private Shared Function InDialog(act As Action(Of AnalysisRule)) As Action(Of Form)
        ' The list is not closed here, so the action must itself end the dialog with OK or Cancel.
        Return Sub(f) f.BeginInvoke(New MethodInvoker(Sub() act(DirectCast(f, AnalysisRule))))
    End Function

    Private Shared Sub Pick(l As AnalysisList, row As Integer, button As Button)
        ' Clearing first leaves exactly one selected row for the button to act on.
        l.ListView1.SelectedItems.Clear()
        l.ListView1.Items(row).Selected = True
        button.PerformClick()
    End Sub

    Private Shared Sub ClickCell(r As AnalysisRule, rank As RadioButton, code As Short)
        ' The cell buttons are on TabPage2. The chosen rank radio decides which rank a click
        ' gives.
        r.TabControl1.SelectedTab = r.TabPage2
        rank.Checked = True
        r.bt(code).PerformClick()
    End Sub

    Private Shared Sub Raise(target As Object, handler As String)
        ' Event handlers are private, so they are called by name through reflection with sender
        ' Nothing.
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>A grid of its own for slot n: every cell ranked 1..5 from the seed.</summary>
    Private Shared Sub SetGrid(n As Short, seed As Integer)
        For r = 1 To 5 : For f = 1 To 5 : For m = 1 To 5
                    ' Each value falls in 1..5, so the grid has no empty cell. For example, r = f
                    ' = m = 1 with seed 1 gives (7 + 3 + 1 + 1) Mod 5 + 1 = 3.
                    a(r, f, m, n) = CByte((r * 7 + f * 3 + m + seed) Mod 5 + 1)
                Next : Next : Next
    End Sub

    Private Shared Function Grid(n As Short) As String
        Dim s As New System.Text.StringBuilder
        For r = 1 To 5 : For f = 1 To 5 : For m = 1 To 5
                    ' 125 digits in r, f, m order, so two grids can be compared as strings.
                    s.Append(a(r, f, m, n))
                Next : Next : Next
        Return s.ToString()
    End Function

    ''' <summary>The grid string with one cell (r, f, m) set to v.</summary>
    Private Shared Function WithCell(grid As String, r As Integer, f As Integer, m As Integer, v As Integer) As String
        ' Index of the cell in the Grid string. For example, (1, 2, 5) gives 0 + 5 + 4 = 9.
        Dim k = (r - 1) * 25 + (f - 1) * 5 + (m - 1)
        Return grid.Substring(0, k) & v & grid.Substring(k + 1)
    End Function

    Private Function Names() As String()
        Return main.SelectRule.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
    End Function

    ' ---- jobs ----

    <Fact>
    Public Sub NewSettingGoesToTheFreeSlotWithTheGridEditedInTheDialog()
        ' The existing setting fills slot 0, so the new one must go to slot 1.
        FillTestSlot(0, "既存") : SetGrid(0, 1)
        Dim kept = Grid(0)
        Using d As New ModalDriver()
            d.Then_(InList(Sub(l) l.NewRuleButton.PerformClick()))
            d.Then_(InDialog(Sub(r)
                                 r.EditRuleName.Text = "新規"
                                 r.TabControl1.SelectedTab = r.TabPage2
                                 ' Sample first, then 111 set to rank 1; the answers below refuse
                                 ' the second sample and the clear.
                                 r.RankSampleButton.PerformClick()
                                 ClickCell(r, r.Option1, 111)
                                 r.RankSampleButton.PerformClick()
                                 r.RankClearButton.PerformClick()
                                 r.OK_Button.PerformClick()
                             End Sub))
            d.Answer(DialogResult.Yes)      ' サンプル設定に変更してよろしいですか
            d.Answer(DialogResult.No)       ' the same again, refused: 111 keeps the clicked rank
            d.Answer(DialogResult.No)       ' 全てクリアしてよろしいですか, refused: the grid stays
            d.Answer(DialogResult.Yes)      ' 設定が完了していませんが、この状態で保存しますか
            main.mnuSetRule.PerformClick()
            Assert.Equal(0, d.Pending)
        End Using
        Assert.Equal("新規", AnalysisRuleName(1))
        ' "1" marks a setting saved before it was complete.
        Assert.Equal("1", RuleDataCheck(1))
        Assert.Equal({1, 1}, {a(1, 1, 1, 1), a(5, 5, 5, 1)})      ' 111 clicked to rank 1; 555 from the sample
        ' No cell is 0, so the sample filled every cell and the refused clear changed nothing.
        Assert.DoesNotContain("0", Grid(1))
        Assert.Equal(kept, Grid(0))
        ' The new setting has an ID different from the existing one.
        Assert.NotEqual(ConID(0), ConID(1))
        ' 未完 settings are saved but not offered in the main window
        Assert.Equal({"既存"}, Names())

        ' restart: the registry holds both settings, each with its own grid and ID
        Dim stored = Grid(1)
        ' Clears slot 1 and all grids in memory so that reading the registry must restore them.
        Array.Clear(a, 0, a.Length) : AnalysisRuleName(1) = ""
        ClassRegistry.getRuleValue()
        ' RuleCount holds the highest used slot: 1 for two settings.
        Assert.Equal(1, RuleCount)
        Assert.Equal({"既存", "新規"}, {AnalysisRuleName(0), AnalysisRuleName(1)})
        Assert.Equal(kept, Grid(0))
        Assert.Equal(stored, Grid(1))
        ' The existing setting keeps the ID it had before the restart.
        Assert.Equal(100, ConID(0))
    End Sub

    <Fact>
    Public Sub CopyGetsTheSourceGridInItsOwnSlotAndANewId()
        FillTestSlot(0, "元") : SetGrid(0, 1)
        Dim source = Grid(0)
        Using d As New ModalDriver()
            ' The list's row 0 is the source setting "元".
            d.Then_(InList(Sub(l) Pick(l, 0, l.CopyRuleButton)))
            d.Then_(InDialog(Sub(r)
                                 ClickCell(r, r.Option1, 111)
                                 r.OK_Button.PerformClick()
                             End Sub))
            main.mnuSetRule.PerformClick()
        End Using
        Assert.Equal("元のコピー", AnalysisRuleName(1))
        Assert.Equal(source, Grid(0))
        ' The copy holds the source grid with 111 changed by the click to rank 1.
        Assert.Equal(WithCell(source, 1, 1, 1, 1), Grid(1))
        Assert.Equal(100, ConID(0))
        ' The copy's ID is the one getControlID returns afterwards, not the source's 100.
        Assert.Equal(ClassRegistry.getControlID(), ConID(1))
        Assert.Equal({"元", "元のコピー"}, Names())
    End Sub

    <Fact>
    Public Sub ChangeStoresInTheSettingsOwnSlotAndTogglesALoadedRank4Cell()
        FillTestSlot(0, "A") : SetGrid(0, 1)
        ' Cell 125 of slot 1 is given rank 4, so clicking it with the rank-4 radio switches it
        ' off.
        FillTestSlot(1, "B") : SetGrid(1, 2) : a(1, 2, 5, 1) = 4
        Dim gridA = Grid(0), gridB = Grid(1)
        Using d As New ModalDriver()
            d.Then_(InList(Sub(l) Pick(l, 1, l.ChangeRuleButton)))
            d.Then_(InDialog(Sub(r)
                                 ' The new border lands in borderR5(1), the changed setting's own
                                 ' slot.
                                 r.borderR5.Text = "31"
                                 ClickCell(r, r.Option4, 125)
                                 r.OK_Button.PerformClick()
                             End Sub))
            main.mnuSetRule.PerformClick()
        End Using
        Assert.Equal(31, borderR5(1))
        ' The click toggled 125 from 4 to 0. Every other cell of B is unchanged, and A's grid is
        ' untouched.
        Assert.Equal(WithCell(gridB, 1, 2, 5, 0), Grid(1))
        Assert.Equal(gridA, Grid(0))
        Assert.Equal({100, 101}, {ConID(0), ConID(1)})
        Assert.Equal({"A", "B"}, Names())
    End Sub

    <Fact>
    Public Sub DoubleClickEditsWithTheSettingsOwnId()
        FillTestSlot(0, "A") : FillTestSlot(1, "B") : a(5, 5, 5, 1) = 2
        ' Cid and the red cell are stale values from earlier use. The double-click must show and
        ' save B by its own data, not by these.
        Cid = 100                           ' left by an earlier choice of A
        ObvoMex.My.MyProject.Forms.AnalysisRule.bt(111).BackColor = Color.Red     ' left by an earlier edit
        Dim shown As Color() = Nothing
        Using d As New ModalDriver()
            d.Then_(InList(Sub(l)
                               l.ListView1.SelectedItems.Clear()
                               l.ListView1.Items(1).Selected = True
                               ' The double-click handler is raised directly, with row 1 (B)
                               ' selected.
                               Raise(l, "ListView1_DoubleClick")
                           End Sub))
            d.Then_(InDialog(Sub(r)
                                 shown = {r.bt(111).BackColor, r.bt(555).BackColor}
                                 r.OK_Button.PerformClick()
                             End Sub))
            main.mnuSetRule.PerformClick()
        End Using
        ' The dialog shows B's grid: 111 has no rank and keeps the default colour, and 555 has
        ' rank 2, shown in Orange.
        Assert.Equal({SystemColors.Control, Color.Orange}, shown)
        ' B keeps its own ID 101 rather than the stale Cid of 100.
        Assert.Equal({100, 101}, {ConID(0), ConID(1)})
    End Sub

    <Fact>
    Public Sub DeleteMovesTheLaterSettingsWithTheirGridsAndIds()
        FillTestSlot(0, "A") : SetGrid(0, 1)
        ' B is incomplete and C is complete, so deleting B must move a complete setting down.
        FillTestSlot(1, "B") : SetGrid(1, 2) : RuleDataCheck(1) = "1"     ' B 未完, C 完了
        FillTestSlot(2, "C") : SetGrid(2, 3)
        Dim gridA = Grid(0), gridC = Grid(2)
        Using d As New ModalDriver()
            d.Then_(InList(Sub(l) Pick(l, 1, l.DeleteRuleButton)))
            ' OK answers the delete confirmation.
            d.Answer(DialogResult.OK)       ' 選択した設定を削除してよろしいですか?
            main.mnuSetRule.PerformClick()
        End Using
        Assert.Equal(1, RuleCount)
        ' C moves into slot 1 with its ID 102 and its grid. Slot 2 is left with an empty name, ID
        ' 0 and an all-zero grid.
        Assert.Equal({"A", "C", ""}, {AnalysisRuleName(0), AnalysisRuleName(1), AnalysisRuleName(2)})
        Assert.Equal({100, 102, 0}, {ConID(0), ConID(1), ConID(2)})
        Assert.Equal({gridA, gridC, New String("0"c, 125)}, {Grid(0), Grid(1), Grid(2)})
        Assert.Equal({"A", "C"}, Names())

        ' Reading the registry again gives the same result, so the move was saved, not only made
        ' in memory.
        ClassRegistry.getRuleValue()
        Assert.Equal(1, RuleCount)
        Assert.Equal(gridC, Grid(1))
    End Sub

    <Fact>
    Public Sub EmptyNameIsRefusedAndNothingIsSaved()
        Using d As New ModalDriver()
            d.Then_(InList(Sub(l) l.NewRuleButton.PerformClick()))
            d.Then_(InDialog(Sub(r)
                                 ' With an empty name, OK raises the message answered below and
                                 ' the dialog stays open until Cancel.
                                 r.EditRuleName.Text = ""
                                 r.OK_Button.PerformClick()
                                 r.Cancel.PerformClick()
                             End Sub))
            d.Answer(DialogResult.OK)
            main.mnuSetRule.PerformClick()
            Assert.Equal({"分析設定名を入力してください。"}, d.Messages)
        End Using
        ' Nothing was stored: RuleCount stays -1 and slot 0 stays unnamed.
        Assert.Equal(-1, RuleCount)
        Assert.True(String.IsNullOrEmpty(AnalysisRuleName(0)))
    End Sub

    <Fact>
    Public Sub ChoosingInSelectRuleLoadsTheSettingIntoTheGlobals()
        FillTestSlot(0, "両方", "1", "1")
        FillTestSlot(1, "顧客マスターのみ", "1", "0") : borderR5(1) = 45 : dbMainTableName(1) = "customers2"
        FillTestSlot(2, "RFMテーブルのみ", "0", "1") : chkDecile(2) = "0"
        ' The names are added directly, without opening the list, so selecting an index loads the
        ' slot with the same number.
        main.SelectRule.Items.AddRange({"両方", "顧客マスターのみ", "RFMテーブルのみ"})

        main.SelectRule.SelectedIndex = 1
        ' Slot 1 loads with ArrangeNumber 1 and ID 101. Its output flags give OutputFlag 1, while
        ' those of slots 2 and 0 give 2 and 3 below.
        Assert.Equal({1, 101, 1}, {ArrangeNumber, Cid, OutputFlag})
        Assert.Equal({"40", TestDsn, "rfm", "rfm"}, {FileType, ServerName, UserID, FilePasswd})
        Assert.Equal({"customers2", "customer_id", "rfm_code", "rank_code", "select_flag"}, {MainTableName, MainLinkField, RFMField, RankField, SelectField})
        Assert.Equal({"purchases", "customer_id", "purchase_date", "amount"}, {SubTableName, SubLinkField, DateField, MoneyField})
        ' lngR5 comes from borderR5(1) = 45, and the table name from dbMainTableName(1). The other
        ' limits are the values stored in the slot.
        Assert.Equal({45, 366, 10, 1, 150000, 5000}, {lngR5, lngR1, lngF5, lngF1, lngM5, lngM1})

        main.SelectRule.SelectedIndex = 2
        ' chkDecile(2) = "0" makes StateDecile 0 for slot 2.
        Assert.Equal({2, 102, 2, 1, 0}, {ArrangeNumber, Cid, OutputFlag, StateRFM, StateDecile})
        Assert.Equal({"分析結果", "顧客ID", "設定名ID", "分析日", "RFM値", "ランク値"}, {RFMTableName, RFMLinkField, RFMSettingIDField, RFMDateField, RFMField2, RankField2})

        main.SelectRule.SelectedIndex = 0
        Assert.Equal({0, 100, 3, 1}, {ArrangeNumber, Cid, OutputFlag, StateDecile})
        Assert.Equal({"デシル分析結果", "設定名ID", "分析日", "期間開始日", "期間終了日", "デシル区分", "顧客数", "購買額小計", "構成比率", "累積比率"},
                     {DecileTableName, DecileSettingIDField, DecileDateField, DecileSDateField, DecileEDateField, DecileZoneField, DecileUCountField, DecileAmountField, DecileRateField, DecileTotalRateField})
    End Sub

    <Fact>
    Public Sub ClosingTheListReloadsTheChosenSettingOrEmptiesTheBox()
        FillTestSlot(0, "A") : FillTestSlot(1, "B")
        main.SelectRule.Items.AddRange({"A", "B"})
        ' B is chosen before the list opens.
        main.SelectRule.SelectedIndex = 1
        Using d As New ModalDriver()
            ' editing A moves ArrangeNumber and Cid; B is edited too
            d.Then_(InList(Sub(l)
                               Pick(l, 0, l.ChangeRuleButton)
                               ' Dropping the first dialog makes the second Change open a new
                               ' form, which the driver then handles as a separate window.
                               ObvoMex.My.MyProject.Forms.AnalysisRule = Nothing   ' the driver meets each form once
                               Pick(l, 1, l.ChangeRuleButton)
                           End Sub))
            ' A's dialog is confirmed unchanged, and B's dialog changes its border to 20.
            d.Then_(InDialog(Sub(r) r.OK_Button.PerformClick()))
            d.Then_(InDialog(Sub(r)
                                 r.borderR5.Text = "20"
                                 r.OK_Button.PerformClick()
                             End Sub))
            ' This button opens the same setting list.
            main.ToolStripButton7.PerformClick()
        End Using
        Assert.Equal("B", main.SelectRule.Text)
        ' After closing, B is still chosen and loaded again with its new border, even though
        ' editing A moved ArrangeNumber and Cid.
        Assert.Equal({1, 101, 20}, {ArrangeNumber, Cid, lngR5})

        Using d As New ModalDriver()
            d.Then_(InList(Sub(l) Pick(l, 1, l.DeleteRuleButton)))
            d.Answer(DialogResult.OK)
            main.mnuSetRule.PerformClick()
        End Using
        Assert.Equal({"A"}, Names())
        ' The chosen setting was deleted, so the box is left empty with no selection.
        Assert.Equal("", main.SelectRule.Text)
        Assert.Equal(-1, main.SelectRule.SelectedIndex)
    End Sub

    <Fact>
    Public Sub DialogListsTablesAndFieldsFromTheDatabaseAndCountsTheBorders()
        LoadSampleDb()
        Dim tables As String() = Nothing, fields As String() = Nothing, counts As String() = Nothing, unitCounts As String() = Nothing
        Using d As New ModalDriver()
            d.Then_(InList(Sub(l) l.NewRuleButton.PerformClick()))
            d.Then_(InDialog(Sub(r)
                                 r.DatabaseType.Text = "MySQL(ODBC)"
                                 r.dbServerName.Text = TestDsn : r.dbUserID.Text = "rfm" : r.dbFilePasswd.Text = "rfm"
                                 ' Raising the drop-down handler is what fills the table list from
                                 ' the database.
                                 Raise(r, "dbMainTableName_DropDown")
                                 tables = r.dbMainTableName.Items.Cast(Of String)().ToArray()
                                 r.dbMainTableName.Text = "customers"
                                 Raise(r, "dbMainLinkField_DropDown")
                                 fields = r.dbMainLinkField.Items.Cast(Of String)().ToArray()
                                 r.dbSubTableName.Text = "purchases" : r.dbSubLinkField.Text = "customer_id"
                                 r.dbDateField.Text = "purchase_date" : r.dbMoneyField.Text = "amount"
                                 r.TabControl1.SelectedTab = r.TabPage1
                                 r.borderF4.Text = "9" : r.borderF3.Text = "5" : r.borderF2.Text = "2" : r.borderF1.Text = "1"
                                 r.borderM4.Text = "149999" : r.borderM3.Text = "60000" : r.borderM2.Text = "20000" : r.borderM1.Text = "5000"
                                 ' Each check button fills the count labels for the borders typed
                                 ' above.
                                 r.FrequencyCheck.PerformClick()
                                 r.MonetaryCheck.PerformClick()
                                 counts = {r.FCount(5).Text, r.FCount(3).Text, r.MCount(5).Text, r.MCount(1).Text}
                                 ' a unit typed after a border counts as the number before it
                                 r.borderF1.Text = "1回" : r.borderM1.Text = "5000円"
                                 Try
                                     r.FrequencyCheck.PerformClick()
                                     r.MonetaryCheck.PerformClick()
                                     unitCounts = {r.FCount(5).Text, r.FCount(3).Text, r.MCount(5).Text, r.MCount(1).Text}
                                 Catch ex As Exception
                                     ' The message is kept instead of rethrowing, so Cancel below
                                     ' still closes the dialog and the assertion reports the
                                     ' failure.
                                     unitCounts = {ex.Message}       ' (fails below instead of leaving the dialog open)
                                 End Try
                                 r.Cancel.PerformClick()
                             End Sub))
            main.mnuSetRule.PerformClick()
        End Using
        Assert.Equal({"customers", "purchases"}, tables)
        Assert.Equal({"customer_id", "customer_name", "rfm_code", "rank_code", "select_flag"}, fields)
        ' Each label shows the count and its share. The shares match a base of 56; for example, 34
        ' / 56 = 60.7%.
        Assert.Equal({"34件  60.7%", "14件  25.0%", "26件  46.4%", "5件  8.9%"}, counts)
        Assert.Equal(counts, unitCounts)
        ' The dialog was cancelled, so no setting was stored.
        Assert.Equal(-1, RuleCount)
    End Sub

    <Fact>
    Public Sub DialogCreatesTheResultTablesAndListsTheDecileFields()
        LoadSampleDb()
        Dim names As String() = Nothing, decile As String() = Nothing
        Using d As New ModalDriver()
            d.Then_(InList(Sub(l) l.NewRuleButton.PerformClick()))
            d.Then_(InDialog(Sub(r)
                                 r.DatabaseType.Text = "MySQL(ODBC)"
                                 r.dbServerName.Text = TestDsn : r.dbUserID.Text = "rfm" : r.dbFilePasswd.Text = "rfm"
                                 ' CheckState is set rather than Checked, because the handlers
                                 ' here listen to CheckStateChanged.
                                 r.chkRFM.CheckState = CheckState.Checked     ' (Mono raises CheckStateChanged only for CheckState)
                                 r.OutputTable2.CheckState = CheckState.Checked
                                 r.chkDecile.CheckState = CheckState.Checked
                                 ' Checking the boxes fills in the default table and field names.
                                 names = {r.dbRFMTableName.Text, r.dbRFMField2.Text, r.dbDecileTableName.Text, r.dbDecileTotalRateField.Text}
                                 Raise(r, "dbDecileDateField_DropDown")
                                 Raise(r, "dbDecileDateField_DropDown")
                                 decile = r.dbDecileDateField.Items.Cast(Of String)().ToArray()
                                 r.Cancel.PerformClick()
                             End Sub))
            ' The answers are given in the order the questions come: create, then generate, for
            ' each table.
            d.Answer(DialogResult.Yes).Answer(DialogResult.Yes)     ' 分析結果テーブルを作成しますか / 生成しますか
            d.Answer(DialogResult.Yes).Answer(DialogResult.Yes)     ' デシル分析結果テーブルを作成しますか / 生成しますか
            main.mnuSetRule.PerformClick()
        End Using
        Assert.Equal({"分析結果", "RFM値", "デシル分析結果", "累積比率"}, names)
        ' The decile table's nine fields, ending with 累積比率.
        Assert.Equal(9, decile.Length)
        Assert.Equal("累積比率", decile(8))
        ' Both result tables now exist in the test schema.
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = 'rfm_test' AND table_name IN ('分析結果', 'デシル分析結果')")))
    End Sub

End Class
