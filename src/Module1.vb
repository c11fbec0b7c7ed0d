''' <summary>
''' Holds the application's shared state as module-level fields and keeps up to 21 analysis rules
''' (slots 0 to ARRAY_MAX) in parallel arrays, one array per rule setting, all indexed by slot
''' number. Arrange_Addition and Arrange_Change copy the AnalysisRule form's controls into a slot
''' through setArrangeData, and Arrange_Delete shifts later slots down over a removed one. Each of
''' them then calls AnalysisList_Refresh, which rebuilds the AnalysisList list view from the arrays.
''' RuleCount holds the highest used slot index rather than a count, and the listing stops at the
''' first slot with an empty name. setConnectionString and setConnectionStringORA build OLE DB
''' connection strings from the single-valued FileType, FileName, ServerName, DatabaseName, UserID
''' and FilePasswd fields, so callers must fill those fields before calling them.
''' </summary>
Module Module1

    '------------------------------------------------------------------------------------------------------------------------------
    '   固定値
    '------------------------------------------------------------------------------------------------------------------------------
    Public Const EXE_FILE_NAME As String = "BitRFM.exe"                         '実行ファイル名

    Public Const APP_ID As String = "4453"
    Public Const REGPASS As String = "YOUR_REG_PASSWORD"
    Public Const REG_FILE_NAME As String = "brReg.nbs"

    ''' <summary>
    ''' Upper bound, not length, of every per-slot array: an array declared with it has indices 0 to
    ''' 20, so 21 slots. Arrange_FreeNumber can return RuleCount + 1 and Arrange_Delete reads slot k
    ''' + 1, so RuleCount must stay below 20 for those reads and writes to stay in range.
    ''' </summary>
    Public Const ARRAY_MAX As Short = 20

    ''' <summary>
    ''' Filled from the running assembly's name when the module's fields are initialised, not on
    ''' each use.
    ''' </summary>
    Public _AssemblyName As String = My.Application.Info.AssemblyName
    Public defNbitFile As String                                                ' デフォルトの分析ルールファイル
    Public targetRule As String                                                 ' 分析対象のルール保存ファイル名
    Public OpenFlag As Short                                                    ' 開始モード設定フラグ('0':初期値、'1':簡易モード、'0':通常モード)

    ' H22.4.13 bit30 ユーザー保存
    Public RegUserName As String
    ''' <summary>
    ''' Control ID of the rule being stored: Arrange_Addition sets it to a newly issued number, and
    ''' Arrange_Change writes whatever value it holds at that moment into ConID for the changed
    ''' slot.
    ''' </summary>
    Public Cid As Integer
    Public RegGroupName As String
    Public RegCodeNumber As String
    Public RegVersion As String
    Public StopFlag As Short
    Public ModeFlag As Short
    ''' <summary>
    ''' Per-slot control ID written by setArrangeData. Arrange_Delete shifts it down with the other
    ''' arrays and resets the freed last slot to 0.
    ''' </summary>
    Public ConID(ARRAY_MAX) As Integer
    Public TrialLevel As Short
    Public SerialCode As String
    Public SerialCodeMD5 As String
    Public RegSerialKey1 As String
    Public RegSerialKey2 As String
    Public RegSerialKey3 As String
    Public regFileName As String

    '------------------------------------------------------------------------------------------------------------------------------
    Public strAppDataPath As String         ' アプリケーションデータパス
    Public stFileName As String             ' ファイルパス
    ''' <summary>
    ''' Per-slot copy of InputDataCheckFlag, held as text. AnalysisList_Refresh shows a slot whose
    ''' value equals 1 as unfinished (未完) and any other value as finished (完了).
    ''' </summary>
    Public RuleDataCheck(ARRAY_MAX) As String

    '------------------------------------------------------------------------------------------------------------------------------
    '   分析ルール関連
    '------------------------------------------------------------------------------------------------------------------------------
    Public RuleCount As Short                       '分析ルール数
    ''' <summary>
    ''' Slot that Arrange_Change overwrites. Arrange_Change and Arrange_Delete both reset it to 0,
    ''' so it has to be set again before each change, or slot 0 is overwritten.
    ''' </summary>
    Public ArrangeNumber As Short                   '分析ルール番号
    ''' <summary>
    ''' Per-slot rule name. An empty or Nothing entry marks a free slot for Arrange_FreeNumber and
    ''' ends the listing in AnalysisList_Refresh.
    ''' </summary>
    Public AnalysisRuleName(ARRAY_MAX) As String    '分析ルール名

    Public ydata1 As Short                          '起点(年)
    Public ydata2 As Short                          '終点(年)
    Public mdata As Short                           '起点(月)
    Public ddata As Short
    Public TrialStartDate As Date
    Public CryptFlag As String                      '対象ファイル暗号化/解読フラグ
    Public OrgPasswd As String                      '対象ファイルパスワード
    Public OrgCode As String                        '対象ファイルリストコード
    Public CryptPasswd As String                    '対象ファイルパスワード
    Public CryptCode As String                      '対象ファイルリストコード
    Public Const CryptList1 As String = "0123456789!#$%&*\/?ABCDEFLMNQRSTUVW0123456789!#$%&*\/?ABCDEFLMNQRSTUVW"
    Public Const CryptList2 As String = "867435987478136078641353548793636587412025689723579642583126987542356983549257365984258748856328"
    ''' <summary>
    ''' Arrange_Addition sets this back to 0 once the new rule has been stored and listed.
    ''' </summary>
    Public AddNewRuleFlag As Short                  '分析ルール追加フラグ '0:追加、'1':削除

    '------------------------------------------------------------------------------------------------------------------------------
    '   分析設定関連
    '------------------------------------------------------------------------------------------------------------------------------
    Public FileType As String                       ' ファイル種別
    Public FileName As String                       ' ファイル名
    Public FilePasswd As String                     ' パスワード
    Public ServerName As String                     ' サーバー名
    Public DatabaseName As String                   ' データベース名
    Public UserID As String                         ' ユーザID
    Public OutputFlag As Short                      ' 起点ー終点 抽出範囲決定フラグ
    Public OutputFlag2 As Short                     ' 起点ー終点 テーブル1,2両方に抽出データが存在する場合
    Public AnalysisStartDate As Date                ' 起点
    Public AnalysisEndDate As Date                  ' 終点
    Public MainTableName As String                  ' メインテーブル名
    Public SubTableName As String                   ' サブテーブル名
    Public MainLinkField As String                  ' メインテーブルリンクフィールド名
    Public CustomerNameField As String              ' メインテーブル顧客名フィールド名
    Public RFMField As String                       ' サブテーブルRFMフィールド名
    Public RankField As String                      ' サブテーブルランクフィールド名
    Public SelectField As String                    ' 抽出フィールド名
    Public SubLinkField As String                   ' サブテーブルリンクフィールド名
    Public DateField As String                      ' サブテーブル日付フィールド名
    Public MoneyField As String                     ' サブテーブル売上フィールド名

    '------------------------------------------------------------------------------------------------------------------------------
    '   RFM関連
    '------------------------------------------------------------------------------------------------------------------------------
    Public RFMTableName As String                   ' RFMテーブル名
    Public RFMLinkField As String                   ' RFMテーブルIDフィールド
    Public RFMSettingIDField As String              ' RFM設定識別IDフィールド
    Public RFMDateField As String                   ' RFM実行日付フィールド
    Public RFMField2 As String                      ' RFMフィールド名
    Public RankField2 As String                     ' ランクフィールド名
    Public lngR5 As Integer                         ' Rの閾値
    Public lngR4 As Integer                         ' Rの閾値
    Public lngR3 As Integer                         ' Rの閾値
    Public lngR2 As Integer                         ' Rの閾値
    Public lngR1 As Integer                         ' Rの閾値
    Public lngF5 As Integer                         ' Fの閾値
    Public lngF4 As Integer                         ' Fの閾値
    Public lngF3 As Integer                         ' Fの閾値
    Public lngF2 As Integer                         ' Fの閾値
    Public lngF1 As Integer                         ' Fの閾値
    Public lngM5 As Integer                         ' Mの閾値
    Public lngM4 As Integer                         ' Mの閾値
    Public lngM3 As Integer                         ' Mの閾値
    Public lngM2 As Integer                         ' Mの閾値
    Public lngM1 As Integer                         ' Mの閾値

    Public StateRFM As Short                        ' RFM実行フラグ
    '------------------------------------------------------------------------------------------------------------------------------
    '   デシル関連
    '------------------------------------------------------------------------------------------------------------------------------
    Public StateDecile As Short                     ' デシル実行フラグ
    Public DecileTableName As String                ' デシルテーブル名
    Public DecileSettingIDField As String           ' デシル設定IDフィールド名
    Public DecileDateField As String                ' デシル日付フィールド名
    Public DecileSDateField As String               ' デシル開始日時フィールド名
    Public DecileEDateField As String               ' デシル終了日時フィールド名
    Public DecileZoneField As String                ' デシル区間フィールド名
    Public DecileUCountField As String              ' デシルユーザー数フィールド名
    Public DecileAmountField As String              ' デシル売上高フィールド名
    Public DecileRateField As String                ' デシル貢献率フィールド名
    Public DecileTotalRateField As String           ' デシル累積貢献率フィールド名
    Public dtStartDate As Date                      ' デシル分析対象起点
    Public dtEndDate As Date                        ' デシル分析対象終点
    Public strLastUpdate As String                  ' デシル前回実行日

    '------------------------------------------------------------------------------------------------------------------------------
    '   分析結果データ関連
    '------------------------------------------------------------------------------------------------------------------------------
    Public SelectID As String                       ' 抽出ID
    Public TotalRecordCount As Integer              ' 全データレコード数
    Public TargetRecordCount As Integer             ' 分析レコード数
    Public strSubID As String
    Public InputDataCheckFlag As Short              ' 分析変数入力チェックフラグ
    Public OrderFlag As Byte                        ' 顧客名クリック時のソート方向
    Public SubTableOpenFalg As Byte
    Public DataGrid1OpenFalg As Byte
    Public intIDFieldType As Short                  ' 対象テーブルのID型フラグ
    Public AnalysisStartFlag As Short               ' 分析開始フラグ
    Public dtmOutputDate As Date                    '抽出日時
    Public dtmOutputDateS As Date
    Public dtmOutputDateE As Date
    Public dtmDeleteDate As Date                    '削除期間開始日
    Public dtmChartDate As Date                     'グラフ期間開始日

    '------------------------------------------------------------------------------------------------------------------------------
    '   データ関連
    '------------------------------------------------------------------------------------------------------------------------------
    Public intAnalysisCount As Short                ' 分析実行回数
    Public RecentAnalysisDate As Date               ' 最近の分析実行日付

    Public OutputMode As Short                      ' 分析結果(抽出)モード  0:抽出しない 1:抽出する   --------> H19.12 
                                                    ' 分析結果(抽出)モード  1:抽出する
    Public intWindowState As Short                  ' ウィンドウの状態 . . . . . . 0:通常,2:最大化,3:最小化 (このフラグは未使用)
    Public intTop As Short                          ' ウィンドウトップ位置
    Public intLeft As Short                         ' ウィンドウ位置
    Public intHeight As Short                       ' ウィンドウ高さ
    Public intWidth As Short                        ' ウィンドウ幅

    Public OutPutTabMode As Short                       ' 出力タブ



    '------------------------------------------------------------------------------------------------------------------------------
    '   分析結果保持関連
    '------------------------------------------------------------------------------------------------------------------------------
    Public StateValue As Short
    ''' <summary>
    ''' These per-slot flags hold a check box state as text. setArrangeData stores the CheckState
    ''' value converted to a string, and Arrange_Delete resets a freed slot to "0", the Unchecked
    ''' value.
    ''' </summary>
    Public OutputTable1(ARRAY_MAX) As String                ' 出力テーブル1
    Public OutputTable2(ARRAY_MAX) As String                ' 出力テーブル2
    Public OutputTable1b(ARRAY_MAX) As String                ' 出力指定フラグ1
    Public OutputTable2b(ARRAY_MAX) As String                ' 出力指定フラグ2
    ''' <summary>
    ''' Start date text copied straight from the form; it is not parsed or validated when stored.
    ''' </summary>
    Public StartDate(ARRAY_MAX) As String                   ' 分析開始日付関連
    Public UseSelectField(ARRAY_MAX) As String              ' 抽出フィールド使用フラグ

    '------------------------------------------------------------------------------------------------------------------------------
    '   分析実行時変数格納関連
    '------------------------------------------------------------------------------------------------------------------------------

    ' ファイルの種別
    Public dbFileType(ARRAY_MAX) As String                  ' ファイル種別
    Public dbFileName(ARRAY_MAX) As String                  ' ファイル名
    Public dbFilePasswd(ARRAY_MAX) As String                ' パスワード
    Public dbServerName(ARRAY_MAX) As String                ' サーバー名
    Public dbDatabaseName(ARRAY_MAX) As String              ' データベース名
    Public dbUserID(ARRAY_MAX) As String                    ' ユーザーID

    ' 分析対象テーブル名関連
    Public dbMainTableName(ARRAY_MAX) As String             ' 分析対象メインテーブル
    Public dbSubTableName(ARRAY_MAX) As String              ' 分析対象サブテーブル

    ' フィールド名関連
    Public dbMainLinkField(ARRAY_MAX) As String             ' メインテーブルのID用フィールド名
    Public dbCustomerNameField(ARRAY_MAX) As String         ' メインテーブルの顧客名用フィールド
    Public dbRFMField(ARRAY_MAX) As String                  ' サブテーブルのRFM用フィールド名
    Public dbRankField(ARRAY_MAX) As String                 ' ランク用フィールド名
    Public dbSelectField(ARRAY_MAX) As String               ' 抽出フィールド名
    Public dbSubLinkField(ARRAY_MAX) As String              ' サブテーブルのID用フィールド名
    Public dbDateField(ARRAY_MAX) As String                 ' サブテーブルの最終購買日フィールド名
    Public dbMoneyField(ARRAY_MAX) As String                ' サブテーブルの購買金額フィールド名


    ''' <summary>
    ''' The RFM table and field names per slot, shifted and cleared together with the other per-slot
    ''' arrays in Arrange_Delete.
    ''' </summary>
    Public dbRFMTableName(ARRAY_MAX) As String              ' RFM用テーブル名
    Public dbRFMLinkField(ARRAY_MAX) As String              ' RFMテーブルIDフィールド
    Public dbRFMSettingIDField(ARRAY_MAX) As String         ' RFM設定識別IDフィールド
    Public dbRFMDateField(ARRAY_MAX) As String              ' RFM実行日付フィールド
    Public dbRFMField2(ARRAY_MAX) As String                 ' RFMフィールド名
    Public dbRankField2(ARRAY_MAX) As String                ' ランクフィールド名
    '-----------------------------------------------------------------------------------------------------------------------------------
    ' RFM変数
    Public chkRFM(ARRAY_MAX) As String                      'RFM分析実行フラグ
    ''' <summary>
    ''' Per-slot thresholds parsed with Val from the form's text boxes, so text without a leading
    ''' number is stored as 0.
    ''' </summary>
    Public borderR5(ARRAY_MAX) As Integer                   '５のR
    Public borderR4(ARRAY_MAX) As Integer                   '４のR
    Public borderR3(ARRAY_MAX) As Integer                   '３のR
    Public borderR2(ARRAY_MAX) As Integer                   '２のR
    Public borderR1(ARRAY_MAX) As Integer                   '１のR
    Public borderF5(ARRAY_MAX) As Integer                   '５のF
    Public borderF4(ARRAY_MAX) As Integer                   '４のF
    Public borderF3(ARRAY_MAX) As Integer                   '３のF
    Public borderF2(ARRAY_MAX) As Integer                   '２のF
    Public borderF1(ARRAY_MAX) As Integer                   '１のF
    Public borderM5(ARRAY_MAX) As Integer                   '５のM
    Public borderM4(ARRAY_MAX) As Integer                   '４のM
    Public borderM3(ARRAY_MAX) As Integer                   '３のM
    Public borderM2(ARRAY_MAX) As Integer                   '２のM
    Public borderM1(ARRAY_MAX) As Integer                   '１のM


    '-----------------------------------------------------------------------------------------------------------------------------------
    ' デシル変数
    Public chkDecile(ARRAY_MAX) As String                                       'デシル分析実行フラグ
    ''' <summary>
    ''' Decile settings per slot. chkDecile holds the check box state as text, like chkRFM, and is
    ''' reset to "0" for a freed slot.
    ''' </summary>
    Public dbDecileTableName(ARRAY_MAX) As String                               'デシルテーブル名
    Public dbDecileSettingIDField(ARRAY_MAX) As String                          'デシル設定IDフィールド名
    Public dbDecileDateField(ARRAY_MAX) As String                               'デシル日付フィールド名
    Public dbDecileSDateField(ARRAY_MAX) As String                              'デシル開始日時フィールド名
    Public dbDecileEDateField(ARRAY_MAX) As String                              'デシル終了日時フィールド名
    Public dbDecileZoneField(ARRAY_MAX) As String                               'デシル区間フィールド名
    Public dbDecileUCountField(ARRAY_MAX) As String                             'デシルユーザー数フィールド名
    Public dbDecileAmountField(ARRAY_MAX) As String                             'デシル売上高フィールド名
    Public dbDecileRateField(ARRAY_MAX) As String                               'デシル貢献率フィールド名
    Public dbDecileTotalRateField(ARRAY_MAX) As String                          'デシル累積貢献率フィールド名

    ''' <summary>
    ''' Arrange_Delete moves and clears only indices 1 to 5 of the first three dimensions for a
    ''' slot; index 0 of each of those dimensions is left untouched.
    ''' </summary>
    Public a(5, 5, 5, ARRAY_MAX) As Byte
    '-----------------------------------------------------------------------------------------------------------------------------------
    ' その他
    Public b(555) As Short                                      '集計用10進数配列

    ''' <summary>
    ''' 分析ルール追加時に、PV上に項目を追加する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Arrange_Addition()
        ' Adds a rule from the AnalysisRule form: picks a slot with Arrange_FreeNumber, gives it a
        ' new control ID, copies the form into that slot, sets RuleCount to that slot and redraws
        ' the list.
        Dim i As Short          '配列要素数
        Dim Number As Integer   '要素数再計算用

        ' 分析ルール未設定箇所を探し出す(新規・コピーの編集中は ArrangeNumber も同じ番号を指す)
        i = Arrange_FreeNumber()

        ' The new ID is one more than the value returned by ClassRegistry.getControlID. For
        ' example, a returned 7 gives Cid 8, which is stored in ConID(i) first and then passed
        ' back through setControlID.
        Number = ClassRegistry.getControlID() 'モジュールクラスのコントロールID を取得
        Cid = Number + 1
        ' 分析ルール変数の設定
        setArrangeData(i, Cid)
        ' モジュールクラスにコントロールID を登録
        ClassRegistry.setControlID(Cid)

        ' 配列数を再設定
        RuleCount = i
        ' PV上の再表示
        AnalysisList_Refresh()

        ' フラグを戻して終了
        AddNewRuleFlag = 0

    End Sub

    ''' <summary>
    ''' 新しい分析ルールを入れる番号: 0 から RuleCount までで名前の空いた最初の番号、なければ RuleCount + 1
    ''' </summary>
    Public Function Arrange_FreeNumber() As Short
        Dim i As Short
        ' If no empty name is found, the loop runs to completion and i ends at RuleCount + 1. For
        ' example, with RuleCount 2 and names in slots 0 to 2 the result is 3, while an empty slot
        ' 1 gives 1. Callers index the arrays with this result, so it must not exceed ARRAY_MAX.
        For i = 0 To RuleCount
            ' IsNullOrEmpty treats both a never-assigned entry and one cleared to "" by
            ' Arrange_Delete as free.
            If String.IsNullOrEmpty(AnalysisRuleName(i)) Then
                Exit For
            End If
        Next i
        Return i
    End Function

    ''' <summary>
    ''' 分析ルール番号が設定保存されている場所を、上書き保存する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Arrange_Change()
        ' 分析ルール変数の設定
        setArrangeData(ArrangeNumber, Cid)
        ' PV上の再表示
        AnalysisList_Refresh()

        ' フラグを戻して終了
        ArrangeNumber = 0

    End Sub

    ''' <summary>
    ''' 分析ルールをモジュール変数に保存する
    ''' </summary>
    ''' <param name="i"></param>
    ''' <param name="c"></param>
    ''' <remarks></remarks>
    Public Sub setArrangeData(ByRef i As Short, ByVal c As Integer)
        ' Copies every control of the AnalysisRule form into slot i of the parallel arrays; i is
        ' only read, even though it is passed ByRef. The form must already hold the values to
        ' store, because nothing here checks them.
        With AnalysisRule
            ' ConID gets the caller's ID: Arrange_Addition passes a freshly issued one, and
            ' Arrange_Change passes the current Cid.
            ConID(i) = c
            ' InputDataCheckFlag is a Short, so the slot receives its digits as text, which
            ' AnalysisList_Refresh later compares with 1.
            RuleDataCheck(i) = InputDataCheckFlag
            AnalysisRuleName(i) = .EditRuleName.Text
            dbFileType(i) = .dbFileType.Text
            dbFileName(i) = .dbFileName.Text
            dbFilePasswd(i) = .dbFilePasswd.Text
            dbServerName(i) = .dbServerName.Text
            dbDatabaseName(i) = .dbDatabaseName.Text
            dbUserID(i) = .dbUserID.Text
            ' Assigning a CheckState to a String stores its numeric value as text, for example "1"
            ' for Checked and "0" for Unchecked.
            OutputTable1(i) = .OutputTable1.CheckState
            OutputTable2(i) = .OutputTable2.CheckState
            OutputTable1b(i) = .OutputTable1b.CheckState
            OutputTable2b(i) = .OutputTable2b.CheckState
            StartDate(i) = .StartDate.Text
            UseSelectField(i) = .chkUseSelectField.CheckState
            dbMainTableName(i) = .dbMainTableName.Text
            dbSubTableName(i) = .dbSubTableName.Text
            dbMainLinkField(i) = .dbMainLinkField.Text
            dbCustomerNameField(i) = .dbCustomerNameField.Text
            dbSubLinkField(i) = .dbSubLinkField.Text
            dbRFMField(i) = .dbRFMField.Text
            dbRankField(i) = .dbRankField.Text
            dbSelectField(i) = .dbSelectField.Text
            dbDateField(i) = .dbDateField.Text
            dbMoneyField(i) = .dbMoneyField.Text

            dbRFMTableName(i) = .dbRFMTableName.Text
            dbRFMLinkField(i) = .dbRFMLinkField.Text
            dbRFMSettingIDField(i) = .dbRFMSettingIDField.Text      ' H22.10.16 No39 dbRFMSettingID.Text -> dbRFMSettingIDField.Text
            dbRFMDateField(i) = .dbRFMDateField.Text
            dbRFMField2(i) = .dbRFMField2.Text
            dbRankField2(i) = .dbRankField2.Text
            chkRFM(i) = .chkRFM.CheckState

            chkDecile(i) = .chkDecile.CheckState
            dbDecileTableName(i) = .dbDecileTableName.Text
            dbDecileSettingIDField(i) = .dbDecileSettingIDField.Text
            dbDecileDateField(i) = .dbDecileDateField.Text
            dbDecileSDateField(i) = .dbDecileSDateField.Text
            dbDecileEDateField(i) = .dbDecileEDateField.Text
            dbDecileZoneField(i) = .dbDecileZoneField.Text
            dbDecileAmountField(i) = .dbDecileAmountField.Text
            dbDecileUCountField(i) = .dbDecileUCountField.Text
            dbDecileRateField(i) = .dbDecileRateField.Text
            dbDecileTotalRateField(i) = .dbDecileTotalRateField.Text

            ' Val reads the leading number of the text and gives 0 for empty or non-numeric text.
            ' The Double result is rounded on assignment to Integer, so "12.5" becomes 12 under
            ' banker's rounding and "13.5" becomes 14.
            borderR5(i) = Val(.borderR5.Text)                       ' テキストボックスから分析ルールリストへ
            borderR4(i) = Val(.borderR4.Text)                       ' テキストボックスから分析ルールリストへ
            borderR3(i) = Val(.borderR3.Text)                       ' テキストボックスから分析ルールリストへ
            borderR2(i) = Val(.borderR2.Text)                       ' テキストボックスから分析ルールリストへ
            borderR1(i) = Val(.borderR1.Text)                       ' テキストボックスから分析ルールリストへ
            borderF5(i) = Val(.borderF5.Text)                       ' テキストボックスから分析ルールリストへ
            borderF4(i) = Val(.borderF4.Text)                       ' テキストボックスから分析ルールリストへ
            borderF3(i) = Val(.borderF3.Text)                       ' テキストボックスから分析ルールリストへ
            borderF2(i) = Val(.borderF2.Text)                       ' テキストボックスから分析ルールリストへ
            borderF1(i) = Val(.borderF1.Text)                       ' テキストボックスから分析ルールリストへ
            borderM5(i) = Val(.borderM5.Text)                       ' テキストボックスから分析ルールリストへ
            borderM4(i) = Val(.borderM4.Text)                       ' テキストボックスから分析ルールリストへ
            borderM3(i) = Val(.borderM3.Text)                       ' テキストボックスから分析ルールリストへ
            borderM2(i) = Val(.borderM2.Text)                       ' テキストボックスから分析ルールリストへ
            borderM1(i) = Val(.borderM1.Text)                       ' テキストボックスから分析ルールリストへ
        End With

    End Sub


    ''' <summary>
    ''' Removes slot j by moving each later slot down one place and clearing the old last slot, then
    ''' redraws the list and lowers RuleCount by one. Returns 0 on success and 1 if any exception is
    ''' raised; in that case RuleCount is unchanged, but some slots may already have moved.
    ''' </summary>
    Public Function Arrange_Delete(ByVal j As Short) As Short
        Dim k As Short
        Dim r, t, s As Byte

        Try

            ' 分析ルール配列のクリア
            For k = 0 To RuleCount
                ' Case order matters. Slots below j match the first case and are skipped, so the
                ' RuleCount case clears only when RuleCount is at least j, and the last case
                ' shifts the slots in between. For example, RuleCount 3 and j 1 keeps slot 0,
                ' copies slot 2 into 1 and slot 3 into 2, clears slot 3, and leaves RuleCount at
                ' 2.
                Select Case k
                    Case Is < j
                    Case RuleCount
                        ' The freed last slot gets the values an unused slot needs: empty text,
                        ' "0" for check box flags and 0 for thresholds and IDs.
                        ConID(k) = 0
                        AnalysisRuleName(k) = ""
                        dbFileType(k) = ""
                        dbFileName(k) = ""
                        dbFilePasswd(k) = ""
                        dbServerName(k) = ""
                        dbDatabaseName(k) = ""
                        dbUserID(k) = ""
                        OutputTable1(k) = "0"                       ' H23.1.14 "" -> "0" に修正
                        OutputTable2(k) = "0"                       ' H23.1.14 "" -> "0" に修正
                        OutputTable1b(k) = "0"
                        OutputTable2b(k) = "0"
                        StartDate(k) = ""
                        UseSelectField(k) = "0"                     ' H23.1.14 "" -> "0" に修正

                        dbMainTableName(k) = ""
                        dbSubTableName(k) = ""
                        dbMainLinkField(k) = ""
                        dbCustomerNameField(k) = ""
                        dbSubLinkField(k) = ""
                        dbRFMField(k) = ""
                        dbRankField(k) = ""
                        dbSelectField(k) = ""
                        dbDateField(k) = ""
                        dbMoneyField(k) = ""
                        dbRFMTableName(k) = ""
                        dbRFMLinkField(k) = ""
                        dbRFMSettingIDField(k) = ""
                        dbRFMDateField(k) = ""
                        dbRFMField2(k) = ""
                        dbRankField2(k) = ""
                        chkRFM(k) = "0"
                        chkDecile(k) = "0"
                        dbDecileTableName(k) = ""
                        dbDecileSettingIDField(k) = ""
                        dbDecileDateField(k) = ""
                        dbDecileSDateField(k) = ""
                        dbDecileEDateField(k) = ""
                        dbDecileZoneField(k) = ""
                        dbDecileAmountField(k) = ""
                        dbDecileUCountField(k) = ""
                        dbDecileRateField(k) = ""
                        dbDecileTotalRateField(k) = ""
                        borderR5(k) = 0
                        borderR4(k) = 0
                        borderR3(k) = 0
                        borderR2(k) = 0
                        borderR1(k) = 0
                        borderF5(k) = 0
                        borderF4(k) = 0
                        borderF3(k) = 0
                        borderF2(k) = 0
                        borderF1(k) = 0
                        borderM5(k) = 0
                        borderM4(k) = 0
                        borderM3(k) = 0
                        borderM2(k) = 0
                        borderM1(k) = 0

                        ' 分析変数配列のクリア
                        For r = 1 To 5
                            For s = 1 To 5
                                For t = 1 To 5
                                    ' Only the freed last slot of the multi-dimensional array is
                                    ' zeroed, matching the shift done for the slots below it.
                                    a(r, s, t, k) = 0
                                Next t
                            Next s
                        Next r

                    Case Is >= j                                    ' 行データの詰め
                        ' Because k rises, each assignment reads slot k + 1 before that slot is
                        ' overwritten on the next pass, so no rule is lost while shifting.
                        ConID(k) = ConID(k + 1)
                        RuleDataCheck(k) = RuleDataCheck(k + 1)
                        AnalysisRuleName(k) = AnalysisRuleName(k + 1)
                        dbFileType(k) = dbFileType(k + 1)
                        dbFileName(k) = dbFileName(k + 1)
                        dbFilePasswd(k) = dbFilePasswd(k + 1)
                        dbServerName(k) = dbServerName(k + 1)
                        dbDatabaseName(k) = dbDatabaseName(k + 1)
                        dbUserID(k) = dbUserID(k + 1)
                        OutputTable1(k) = OutputTable1(k + 1)
                        OutputTable2(k) = OutputTable2(k + 1)
                        OutputTable1b(k) = OutputTable1b(k + 1)
                        OutputTable2b(k) = OutputTable2b(k + 1)
                        StartDate(k) = StartDate(k + 1)
                        UseSelectField(k) = UseSelectField(k + 1)
                        dbMainTableName(k) = dbMainTableName(k + 1)
                        dbSubTableName(k) = dbSubTableName(k + 1)
                        dbMainLinkField(k) = dbMainLinkField(k + 1)
                        dbCustomerNameField(k) = dbCustomerNameField(k + 1)
                        dbSubLinkField(k) = dbSubLinkField(k + 1)
                        dbRFMField(k) = dbRFMField(k + 1)
                        dbRankField(k) = dbRankField(k + 1)
                        dbSelectField(k) = dbSelectField(k + 1)
                        dbDateField(k) = dbDateField(k + 1)
                        dbMoneyField(k) = dbMoneyField(k + 1)
                        dbRFMTableName(k) = dbRFMTableName(k + 1)
                        dbRFMLinkField(k) = dbRFMLinkField(k + 1)
                        dbRFMSettingIDField(k) = dbRFMSettingIDField(k + 1)
                        dbRFMDateField(k) = dbRFMDateField(k + 1)
                        dbRFMField2(k) = dbRFMField2(k + 1)
                        dbRankField2(k) = dbRankField2(k + 1)
                        chkRFM(k) = chkRFM(k + 1)
                        chkDecile(k) = chkDecile(k + 1)
                        dbDecileTableName(k) = dbDecileTableName(k + 1)
                        dbDecileSettingIDField(k) = dbDecileSettingIDField(k + 1)
                        dbDecileDateField(k) = dbDecileDateField(k + 1)
                        dbDecileSDateField(k) = dbDecileSDateField(k + 1)
                        dbDecileEDateField(k) = dbDecileEDateField(k + 1)
                        dbDecileZoneField(k) = dbDecileZoneField(k + 1)
                        dbDecileAmountField(k) = dbDecileAmountField(k + 1)
                        dbDecileUCountField(k) = dbDecileUCountField(k + 1)
                        dbDecileRateField(k) = dbDecileRateField(k + 1)
                        dbDecileTotalRateField(k) = dbDecileTotalRateField(k + 1)

                        borderR5(k) = borderR5(k + 1)
                        borderR4(k) = borderR4(k + 1)
                        borderR3(k) = borderR3(k + 1)
                        borderR2(k) = borderR2(k + 1)
                        borderR1(k) = borderR1(k + 1)
                        borderF5(k) = borderF5(k + 1)
                        borderF4(k) = borderF4(k + 1)
                        borderF3(k) = borderF3(k + 1)
                        borderF2(k) = borderF2(k + 1)
                        borderF1(k) = borderF1(k + 1)
                        borderM5(k) = borderM5(k + 1)
                        borderM4(k) = borderM4(k + 1)
                        borderM3(k) = borderM3(k + 1)
                        borderM2(k) = borderM2(k + 1)
                        borderM1(k) = borderM1(k + 1)

                        ' 分析変数配列の詰め
                        For r = 1 To 5
                            For s = 1 To 5
                                For t = 1 To 5
                                    ' The multi-dimensional array is shifted the same way as the
                                    ' one-dimensional ones, so its slot index stays aligned with
                                    ' AnalysisRuleName.
                                    a(r, s, t, k) = a(r, s, t, k + 1)
                                Next t
                            Next s
                        Next r

                End Select
            Next k

            '----------------------------------------------------------------------------

            ' リストビューの修正
            AnalysisList_Refresh()

            '----------------------------------------------------------------------------

            ' 配列数を再設定
            ArrangeNumber = 0
            ' Lowered after the redraw, so AnalysisList_Refresh still loops up to the old
            ' RuleCount. The cleared last slot has an empty name and ends the listing there.
            RuleCount = RuleCount - 1

            Return CShort(0)
        Catch ex As Exception
            Return CShort(1)
        End Try
    End Function

    ''' <summary>
    ''' 分析ルールリスト上の表示を更新する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AnalysisList_Refresh()
        ' Rebuilds AnalysisList.ListView1 from slot 0 upward, one row of rule name and status per
        ' slot. Any exception is swallowed and leaves the list partly filled.
        Dim i As Short
        Dim str() As String
        Try
            ' 分析ルール保存変数の読み込みとリスト表示
            AnalysisList.ListView1.Items.Clear()                                    ' 分析ルールリストのクリア
            ' The listing stops at the first slot with an empty name, so a rule after a gap is not
            ' shown even if it lies within RuleCount.
            For i = 0 To RuleCount
                If Len(AnalysisRuleName(i)) > 0 Then
                    ' ルール名
                    Dim str1 = AnalysisRuleName(i).ToString
                    ' ルール作成状況()
                    Dim str2 = "未完"
                    ' RuleDataCheck holds text, so this comparison converts it for a numeric test:
                    ' "1" shows 未完 and any other number, such as "0", shows 完了.
                    If RuleDataCheck(i) = 1 Then
                        str2 = "未完"
                    Else
                        str2 = "完了"
                    End If
                    ' Column order is name first, then status, so the list view must have its
                    ' columns in that order.
                    str = New String() {str1, str2}

                    AnalysisList.ListView1.Items.Add(New ListViewItem(str))
                Else
                    Exit For
                End If
            Next i
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 分析ファイルが格納されている場所を指定するための接続文字列を作成する
    ''' </summary>
    ''' <returns>string 
    ''' 返値説明</returns>
    ''' <remarks></remarks>
    Function setConnectionString() As String
        '----------------------------------------------------------------------------------------------------------------
        Dim retstr As String = ""
        '----------------------------------------------------------------------------------------------------------------

        Select Case FileType
            ' FileType is text compared with numeric cases, so "0" selects this branch; an
            ' unmatched value falls through and the result stays empty. File-based providers take
            ' the trimmed file name and the untrimmed database password.
            Case 0                                              'MDB 
                retstr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(FileName) & ";Jet OLEDB:Database Password=" & FilePasswd & ";"

            Case 1                                              'ACCDB 
                ' Same shape as the case above but through the ACE provider, which also opens
                ' older MDB files.
                retstr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Trim(FileName) & ";Jet OLEDB:Database Password=" & FilePasswd & ";"

            ' Uses Windows integrated authentication, so UserID and FilePasswd are not used in
            ' this branch.
            Case 20                                             ' SQL Server
                retstr = "Provider=SQLOLEDB;Server=" & Trim(ServerName) & ";Database=" & Trim(DatabaseName) & ";Persist Security Info=FALSE;Integrated Security=SSPI"

            ' Logs in with UserID and FilePasswd as SQL Server credentials instead of integrated
            ' security.
            Case 21                                             ' SQL Server 2000
                ' H23.1.11 分析対象DBの初期接続時にエラーが発生する
                retstr = "PROVIDER=SQLOLEDB;Data Source=" & Trim(ServerName) & ";Initial catalog=" & Trim(DatabaseName) & ";User ID=" & UserID & ";Password=" & FilePasswd & ";"
            ' Values are wrapped in single quotes, and ServerName is not trimmed here, unlike the
            ' branches above.
            Case 30                                             ' ORACLE ODBC
                retstr = "Provider=OraOLEDB.Oracle;Data Source='" & ServerName & _
                         "';User ID='" & UserID & _
                         "';Password='" & FilePasswd & "'"

            ' Both codes connect through an ODBC data source whose DSN name is taken from the
            ' trimmed ServerName.
            Case 40, 50                                         ' ODBC ORACLE,他
                retstr = "Provider=MSDASQL;DSN=" & Trim(ServerName) & ";UID=" & UserID & ";PWD=" & FilePasswd & ";"

            Case Else                                           ' 該当無しはエラー
        End Select

        '----------------------------------------------------------------------------------------------------------------
        setConnectionString = retstr
        '----------------------------------------------------------------------------------------------------------------

    End Function
    '----------------------------------------------------------------------------------------------------------------

    Function setConnectionStringORA() As String
        ' Builds the same shape of string as case 30 of setConnectionString, but with the
        ' MSDAORA.1 provider and regardless of FileType.
        Dim retstr As String = ""

        '----------------------------------------------------------------------------------------------------------------
        ' ORACLE LIB 11
        retstr = "Provider=MSDAORA.1;Data Source='" & ServerName & _
                 "';User ID='" & UserID & _
                 "';Password='" & FilePasswd & "'"

        '----------------------------------------------------------------------------------------------------------------
        setConnectionStringORA = retstr
        '----------------------------------------------------------------------------------------------------------------

    End Function



End Module
