' Runs the main form's startup licence and trial checks, and its shutdown work.
' Form_Initialize_Renamed keeps the registry's licence state and stored version in step with the
' running build. TopMain_Load then enforces a single instance with a named mutex and checks the
' stored serial against a computed one. Trial mode either opens a dialog or locks every menu and
' toolbar button, and the rule combo box is filled last. FormClosing releases the mutex and saves
' the window state, and the menu handlers delete analysis results, close the form or clear the
' screen.
Option Strict Off
Option Explicit On
Partial Friend Class TopMain
	Inherits System.Windows.Forms.Form

#Region "製品情報"

	'''<summary>
	'''初期化用の汎用関数
	'''</summary>
	Private Sub Form_Initialize_Renamed()
        ' The file path is set, then the stored version is read, because the comparisons below
        ' depend on RegVersion.
        ClassRegistry.setFilePathValue()

        'レジストリに登録されているバージョン情報を取得する
        ClassRegistry.getVersionValue()

        ' When the common-settings value is 1, the licence state is forced to 1 and the
        ' major-version check is skipped.
        If ClassRegistry.getCommonValue() = 1 Then '全ユーザー共通設定の場合は

            ClassRegistry.setStateValue(1)

        Else

            ' The first character of the stored version is compared with the running major
            ' version. For example, "2.3.1" against major 3 gives 2 ≠ 3, so the licence state is
            ' reset; an empty version also resets it.
            If RegVersion = "" Then 'レジストリ登録されているバージョンがない場合
                'ライセンス登録状況をレジストリに書き込む
                ClassRegistry.setPrimaryStateValue()
            ElseIf CDbl(RegVersion.Substring(0, 1)) <> My.Application.Info.Version.Major Then
                'レジストリ登録されているバージョンのメジャーバージョンが一致しないばあい
                '（バージョンアップした場合はバージョンアップしたということでレジストリ情報をクリア）
                'ライセンス登録状況をレジストリに書き込む
                ClassRegistry.setPrimaryStateValue()
            End If

        End If

		'レジストリに現在のバージョンを書き込む
		If RegVersion <> Convert.ToString(My.Application.Info.Version.Major) & "." & Convert.ToString(My.Application.Info.Version.Minor) & "." & Convert.ToString(My.Application.Info.Version.Build) Then
			' The version is rewritten only when it differs from "Major.Minor.Build", e.g. "3.0.5"
			' for version 3.0.5.
			ClassRegistry.setVersionValue()
		End If
	End Sub

#End Region

#Region "フォームロード＆クロース"

	'''<summary>
	'''フォームロード時に行う処理
	'''</summary>
	Private Sub TopMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		'ミューテックスオブジェクトの生成
		objMutex = New System.Threading.Mutex(False, _AssemblyName)
        ' 二重起動のチェック
        If (objMutex.WaitOne(0, False) = False) Then
            ' WaitOne(0) returns at once. If another instance holds the mutex named _AssemblyName,
            ' a message is shown and End stops the process. objMutex is kept so FormClosing can
            ' close it.
            MessageBox.Show(_AssemblyName & "は既に起動しているので二重に起動することはできません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End
        End If
        '最大サイズにする
        Me.MaximumSize = New System.Drawing.Size(1089, 776)

        ' The licensing dialog is modal, so loading resumes only after it closes.
        If ClassRegistry.getLicensingValue() <> 1 Then 'ライセンス認証モードでないとき

            'ライセンス認証モードで起動
            DialogLicensing.StartPosition = FormStartPosition.CenterScreen
            'ライセンス認証ダイアログオープン
            DialogLicensing.ShowDialog()

        End If

        'ユーザーマスターがないならば作成
        ClassRegistry.getMasterValue()

        'ユーザー登録内容をレジストリから取得
        ClassRegistry.getSerialValue(1)

        'RFMルールをレジストリから取得
        ClassRegistry.getRuleValue()

		'現在の運用期間であるかをチェックする
		Dim Today As Date = System.DateTime.Today

		'ユーザーシリアル番号がレジストリに登録されている場合
		If Len(RegSerialKey1) > 0 Then

			' A stored serial first assumes licensed mode (ModeFlag 1) and hides the registration
			' menu. Both are undone below if the serial does not match.
			mnuRegKey.Enabled = False

			'運用期間内起動モード-起動モードフラグ変数に運用期間内を意味する1をセット
			ModeFlag = 1

			''ユーザーシリアルの正当性をチェックしています
			If RegGroupName <> "" Then
                ' The group name takes precedence over the user name as the input for the expected
                ' serial held in SerialCode.
                ClassLicense.Serial_Formation(RegGroupName, RegCodeNumber)
			Else
                ClassLicense.Serial_Formation(RegUserName, RegCodeNumber)
            End If

            ' The three stored key parts, joined without separators, must equal SerialCode
            ' exactly.
            If SerialCode <> RegSerialKey1 & RegSerialKey2 & RegSerialKey3 Then
				'シリアル番号がおかしい場合
				MessageBox.Show("シリアル番号が正しくないため試用モードで起動します。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
				mnuRegKey.Enabled = True '登録メニューを有効にする
				ModeFlag = 0 '試用期間内起動フラグを0にする
			End If

		Else

			'シリアル番号が登録されていない試用モードの場合

			'ユーザー名が登録されていない場合は、初めての起動なのでライセンス認証モード(非運用期間内起動モード)で起動
			If Len(RegUserName) = 0 Then
				' Without a user name, trial mode runs with registration disabled.
				mnuRegKey.Enabled = False
				ModeFlag = 0 '試用期間内起動フラグを0にする
			Else
				' With a user name but no serial, registration is offered.
				mnuRegKey.Enabled = True
				ModeFlag = 0 '試用期間内起動フラグを0にする
			End If

		End If

		'レジストリからライセンス登録状況を取得
		StateValue = ClassRegistry.getStateValue()

		' Only trial mode (ModeFlag 0) checks the trial state; a verified serial skips all of
		' this.
		If ModeFlag = 0 Then

			If StateValue = 1 Then '試用期間内の場合

				'トレーアル期限をレジストリから取得する
				Dim tlDate As Date = ClassRegistry.getTrialLimitValue()

                ' A limit equal to 1900/01/01 is treated as invalid stored data, so all menus and
                ' toolbar buttons are locked.
                If tlDate = CDate("1900/01/01") Then
                    MessageBox.Show("システムが管理している情報が正しくないためライセンス登録モードでプログラムを起動します。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mnuFile.Enabled = False
                    mnuAnalysis.Enabled = False
                    mnuView.Enabled = False
                    mnuSetUp.Enabled = False
                    SelectRule.Enabled = False
                    ToolStripButton1.Enabled = False
                    ToolStripButton2.Enabled = False
                    ToolStripButton3.Enabled = False
                    ToolStripButton4.Enabled = False
                    ToolStripButton5.Enabled = False
                    ToolStripButton6.Enabled = False
                    ToolStripButton7.Enabled = False
                    ToolStripButton8.Enabled = False
                ElseIf tlDate >= DateAndTime.Now Then
                    ' Days is the whole-day part of the remaining time; for example, 10 days 5
                    ' hours left gives 10. With Option Strict Off, the string is converted back
                    ' for the 30-day comparison.
                    Dim LimitDays As String = CDate(tlDate).Subtract(DateAndTime.Now).Days
                    '30日を超える場合は不正のため無効にする
                    If LimitDays > 30 Then
                        ' A limit more than 30 days ahead is treated as inconsistent and locks the
                        ' UI like the invalid-date case.
                        MessageBox.Show("システムが管理している情報が正しくないためライセンス登録モードでプログラムを起動します。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        mnuFile.Enabled = False
                        mnuAnalysis.Enabled = False
                        mnuView.Enabled = False
                        mnuSetUp.Enabled = False
                        SelectRule.Enabled = False
                        ToolStripButton1.Enabled = False
                        ToolStripButton2.Enabled = False
                        ToolStripButton3.Enabled = False
                        ToolStripButton4.Enabled = False
                        ToolStripButton5.Enabled = False
                        ToolStripButton6.Enabled = False
                        ToolStripButton7.Enabled = False
                        ToolStripButton8.Enabled = False
                    Else
                        ' With 0 to 30 days left, the trial dialog opens and the menus stay
                        ' enabled.
                        DialogTrial.StartPosition = FormStartPosition.CenterScreen
                        'トライアル認証ダイアログオープン
                        DialogTrial.ShowDialog()
                    End If
                ElseIf tlDate < DateAndTime.Now Then
                    '期限オーバー
                    DialogTrialEnd.StartPosition = FormStartPosition.CenterScreen
                    'トライアル期限オーバーダイアログをオープン
                    DialogTrialEnd.ShowDialog()
                    ' On expiry, the dialog is shown first and the UI is locked after it closes.
                    mnuFile.Enabled = False
                    mnuAnalysis.Enabled = False
                    mnuView.Enabled = False
                    mnuSetUp.Enabled = False
                    SelectRule.Enabled = False
                    ToolStripButton1.Enabled = False
                    ToolStripButton2.Enabled = False
                    ToolStripButton3.Enabled = False
                    ToolStripButton4.Enabled = False
                    ToolStripButton5.Enabled = False
                    ToolStripButton6.Enabled = False
                    ToolStripButton7.Enabled = False
                    ToolStripButton8.Enabled = False
                End If

            ElseIf ClassLicense.CheckLicenseNote() > 0 Then
                '試用期間中でないのに、不法な登録状態がある
                MessageBox.Show("システムが管理している情報が正しくないためライセンス登録モードでプログラムを起動します。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' The licence state is set back to 1 before locking, so the next start takes the
                ' trial path.
                ClassRegistry.setStateValue(1)
                mnuFile.Enabled = False
                mnuAnalysis.Enabled = False
                mnuView.Enabled = False
                mnuSetUp.Enabled = False
                SelectRule.Enabled = False
                ToolStripButton1.Enabled = False
                ToolStripButton2.Enabled = False
                ToolStripButton3.Enabled = False
                ToolStripButton4.Enabled = False
                ToolStripButton5.Enabled = False
                ToolStripButton6.Enabled = False
                ToolStripButton7.Enabled = False
                ToolStripButton8.Enabled = False
            End If

        End If

        'ルールセレクトコンボボックスにRFMルールを登録
        Dim i As Short
        ' Slots 0 to 20 (21 rules) are scanned. A rule is listed when its name is not empty and
        ' its RuleDataCheck is "0"; And evaluates both sides.
        For i = 0 To 20
            If Not String.IsNullOrEmpty(AnalysisRuleName(i)) And RuleDataCheck(i) = "0" Then
                SelectRule.Items.Add(AnalysisRuleName(i))
            End If
        Next

        ' The stop command starts disabled.
        mnuStop.Enabled = False

    End Sub

	'''<summary>
	'''フォームクロース時に行う処理
	'''</summary>
	Private Sub TopMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'ミューテックスを開放する
        objMutex.Close()

        'ウインドウステートと位置を記録する
        Dim fco_WindowState As Integer = CInt(Me.WindowState)
        ' The window state is saved as "state,x,y,width,height". For example, a normal window (0)
        ' at 100,50 sized 1089×776 gives "0,100,50,1089,776".
        Dim fco_Location As Point = Me.Location
        Dim fco_WindowSize As Size = Me.Size
        Dim fco_Record As String

        fco_Record = CStr(fco_WindowState) & "," & CStr(fco_Location.X) & "," & CStr(fco_Location.Y) & "," & CStr(fco_WindowSize.Width) & "," & CStr(fco_WindowSize.Height)
        Call ClassRegistry.setWindowPos(fco_Record)

	End Sub

#End Region

#Region "クラスイベントプロシージャ"

	'''<summary>
	'''分析結果の削除処理
	'''</summary>
	Public Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click

        ' A rule must be selected before results can be deleted.
        If SelectRule.Text = "" Then
            MessageBox.Show("分析設定名を選択してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' When OutputFlag is 1, deleting is refused.
        If OutputFlag = 1 Then
            MessageBox.Show("RFM値の出力先が顧客マスターテーブルのみなので削除することができません", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '初期化
        dtmDeleteDate = "0:00:00"

        ' dtmDeleteDate is reset to the "0:00:00" sentinel before the dialog. If the dialog leaves
        ' it unchanged, nothing is deleted.
        DialogDelete.ShowDialog()

        If dtmDeleteDate <> "0:00:00" Then
            ' Results for the chosen date are deleted before the confirmation is shown.
            DelRFMFieldValue(dtmDeleteDate)
            MessageBox.Show("指定した分析結果を削除しました。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The default cursor is restored whether or not anything was deleted.
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    '終了
    Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        ' Close raises FormClosing, which releases the mutex and saves the window position.
        Me.Close()
    End Sub

    'メイン画面をすべてクリアする
    Public Sub mnuTargetAllClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTargetAllClear.Click, SelectClear.Click
        ' The menu item and SelectClear share this handler.
        Call TopMainAllClear()
    End Sub

#End Region

End Class
