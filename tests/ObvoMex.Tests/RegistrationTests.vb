' Licence, trial and user registration: the start's checks (first start, trial, expiry, a reset
' registry), the 登録 menu and the serial's form. The tests run in trial mode, behind the checks:
' none makes or enters a valid key.
Imports System.IO
Imports Microsoft.Win32

Public Class RegistrationTests

    ''' <summary>
    ''' This key, under the current user, holds the user, group, code and key values.
    ''' </summary>
    Private Const Master As String = "Software\Pelvolor\ObvoMex\Master"
    ''' <summary>
    ''' This key holds the Licensing and State flags.
    ''' </summary>
    Private Const Setting As String = "Software\Pelvolor\ObvoMex\Setting"
    ''' <summary>
    ''' The message shown when the start finds its stored information inconsistent and locks the
    ''' program.
    ''' </summary>
    Private Const LockedMessage As String = "システムが管理している情報が正しくないためライセンス登録モードでプログラムを起動します。"

    ''' <summary>Starts the main window as Main does (New and Load run) with the globals of a new process.</summary>
    Private Shared Function Start() As TopMain
        ' Without this reset, these globals would keep what an earlier start read, hiding whether
        ' this start reads the registry.
        RegVersion = Nothing : RegUserName = Nothing : RegGroupName = Nothing : RegCodeNumber = Nothing
        RegSerialKey1 = Nothing : RegSerialKey2 = Nothing : RegSerialKey3 = Nothing
        CryptCode = Nothing : ModeFlag = 0 : StateValue = 0
        Dim main = ObvoMex.My.MyProject.Forms.TopMain
        ' Show runs Load, where the start's checks show their dialogs and messages to the driver.
        main.Show()
        Return main
    End Function

    Private Shared Sub Quit(main As TopMain)
        ' Dispose makes the next access to My.Forms.TopMain build a new form, so each Start runs
        ' New and Load again.
        main.Close()
        main.Dispose()
    End Sub

    Private Shared Function RegValue(key As String, name As String) As Object
        Using k = Registry.CurrentUser.OpenSubKey(key)
            ' Returns Nothing when the key is missing, and GetValue gives Nothing for a missing
            ' value.
            Return If(k Is Nothing, Nothing, k.GetValue(name))
        End Using
    End Function

    Private Shared Function Locked(main As TopMain) As Boolean
        ' The program counts as locked only when all six of these controls are disabled; any one
        ' enabled counts as usable.
        Return Not (main.mnuFile.Enabled OrElse main.mnuAnalysis.Enabled OrElse main.mnuView.Enabled OrElse
                    main.mnuSetUp.Enabled OrElse main.SelectRule.Enabled OrElse main.ToolStripButton1.Enabled)
    End Function

    ''' <summary>Answers a message box shown over a dialog that stays open, then closes that dialog.</summary>
    Private Shared Sub AnswerThenClose(box As Form, dialog As Form)
        box.DialogResult = DialogResult.OK
        ' The close is posted so that it runs after the box's modal loop has returned.
        dialog.BeginInvoke(New Action(AddressOf dialog.Close))
    End Sub

    ''' <summary>The trial limit in both copies, as setTrialLimitValue writes it.</summary>
    Private Shared Sub SetTrialLimit(d As Date)
        ' The limit's yyyyMMdd is read as a decimal integer and stored as hexadecimal text under
        ' the shared key.
        Registry.CurrentUser.CreateSubKey("Software\Pelvolor\Common").SetValue("4453", Convert.ToString(CInt(d.ToString("yyyyMMdd")), 16))
        Using k = Registry.CurrentUser.CreateSubKey("Software\Pelvolor\ObvoMex")
            ' The second copy keeps year, month and day apart, each written as binary digits.
            k.SetValue("100", Convert.ToString(d.Year, 2))
            k.SetValue("010", Convert.ToString(d.Month, 2))
            k.SetValue("001", Convert.ToString(d.Day, 2))
        End Using
    End Sub

    ''' <summary>The trial as the first analysis in trial mode starts it (Module_Decile).</summary>
    Private Shared Sub StartTrial()
        ClassRegistry.setStateValue(1)
        ' The note is written only when setTrialLimitValue returns 0.
        If ClassRegistry.setTrialLimitValue() = 0 Then ClassLicense.setLicenseNote()
    End Sub

    <Fact>
    Public Sub FirstStartShowsDialogLicensingOnceThenTheMainWindowIsUsable()
        ' A fresh registry makes the start show DialogLicensing, and the driver clicks its OK.
        ResetRegistry()
        Using d = New ModalDriver().Then_(Sub(f) DirectCast(f, DialogLicensing).OK_Button.PerformClick())
            Dim main = Start()
            Try
                Assert.Equal(New String() {"DialogLicensing"}, d.Forms.ToArray())
                Assert.False(Locked(main))
                Assert.True(main.mnuFile.Enabled AndAlso main.mnuSetUp.Enabled AndAlso main.mnuReg.Enabled)
                ' No user is registered yet, so the key menu stays off.
                Assert.False(main.mnuRegKey.Enabled)
                Assert.Equal(0, ModeFlag)
            Finally
                Quit(main)
            End Try
        End Using
        ' The OK stored Licensing = 1, so the next start shows no dialog at all.
        Assert.Equal(1, CInt(RegValue(Setting, "Licensing")))
        Using d = New ModalDriver()
            Dim main = Start()
            Quit(main)
            Assert.Empty(d.Forms)
        End Using
    End Sub

    <Fact>
    Public Sub RegUserStoresNameAndCodeAndEnablesTheLicenceMenuButRefusesAnEmptyName()
        ResetRegistry()
        ' With Licensing already set, the start shows nothing and the driver needs no answer.
        ClassRegistry.setLicensingValue()
        Dim main As TopMain
        Using d As New ModalDriver()
            main = Start()
        End Using
        Try
            Dim u As RegUser = Nothing
            Using d = New ModalDriver().Then_(Sub(f)
                                                  u = DirectCast(f, RegUser)
                                                  ' A name of only a space is refused as empty. The OK
                                                  ' is posted so that its message box is caught by the
                                                  ' next step, which answers it and closes the dialog
                                                  ' that stayed open.
                                                  u.RegistrationName.Text = " "
                                                  u.RegistrationCode.Text = "1234"
                                                  u.BeginInvoke(New Action(AddressOf u.OkButton.PerformClick))
                                              End Sub).Then_(Sub(f) AnswerThenClose(f, u))
                main.mnuRegUser.PerformClick()
                Assert.Equal(New String() {"ユーザー名が入力されていません"}, d.Messages.ToArray())
            End Using
            ' A refused name stores nothing and leaves the key menu off.
            Assert.Null(RegValue(Master, "User"))
            Assert.False(main.mnuRegKey.Enabled)

            Using d = New ModalDriver().Then_(Sub(f)
                                                  u = DirectCast(f, RegUser)
                                                  u.RegistrationName.Text = "山田 太郎"
                                                  u.RegistrationGroup.Text = "営業部"
                                                  u.RegistrationCode.Text = "1234"
                                                  ' A valid entry closes the dialog without any box,
                                                  ' so a direct click is enough.
                                                  u.OkButton.PerformClick()
                                              End Sub)
                main.mnuRegUser.PerformClick()
                Assert.Empty(d.Messages)
            End Using
            Assert.Equal("山田 太郎", RegValue(Master, "User"))
            Assert.Equal("営業部", RegValue(Master, "Group"))
            ' The code is not stored as typed; the next start turns it back into 1234.
            Assert.NotEqual("1234", RegValue(Master, "Code"))
            Assert.True(main.mnuRegKey.Enabled)
        Finally
            Quit(main)
        End Try
        ' 次の起動で読み戻される
        Using d As New ModalDriver()
            main = Start()
            Quit(main)
            Assert.Equal("1234", RegCodeNumber)
            Assert.Equal("山田 太郎", RegUserName)
        End Using
    End Sub

    <Fact>
    Public Sub AMadeUpKeyIsRefusedByRegLicenseAndAtTheStart()
        ResetRegistry()
        ClassRegistry.setLicensingValue()
        ' Having a registered user is what enables the key menu.
        ClassRegistry.setMasterValue("山田 太郎", "", "1234")
        Using d As New ModalDriver()
            Dim main = Start()
            Try
                Assert.True(main.mnuRegKey.Enabled)
                Dim k As RegLicense = Nothing
                ' These steps are added to the driver already in use, after the start has run.
                d.Then_(Sub(f)
                            k = DirectCast(f, RegLicense)
                            k.KeyNum1.Text = "AAAAA"
                            k.KeyNum2.Text = "BBBBB"
                            k.KeyNum3.Text = "CCCCCCCC"
                            k.BeginInvoke(New Action(AddressOf k.OkButton.PerformClick))
                        End Sub).Then_(Sub(f) AnswerThenClose(f, k))
                main.mnuRegKey.PerformClick()
                Assert.Single(d.Messages)
                Assert.StartsWith("シリアルコードを登録することができません。", d.Messages(0))
                ' The refused key writes neither the master key values nor the serial key's value.
                Assert.Null(RegValue(Master, "Key1"))
                Assert.Null(RegValue("Software\Pelvolor\Serial", "bmp7"))
                Assert.Equal(0, ModeFlag)
                Assert.True(main.mnuRegKey.Enabled)
            Finally
                Quit(main)
            End Try
        End Using
        ' 保存されたシリアルが合わなければ試用モードで起動する
        ClassRegistry.setSerialValue("AAAAA", "BBBBB", "CCCCCCCC", 1)
        Using d = New ModalDriver().Answer(DialogResult.OK)
            Dim main = Start()
            Try
                Assert.Equal(New String() {"シリアル番号が正しくないため試用モードで起動します。"}, d.Messages.ToArray())
                Assert.Equal(0, ModeFlag)
                Assert.True(main.mnuRegKey.Enabled)
            Finally
                Quit(main)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RegClearAsksThenRemovesTheUserInformationButNotTheTrial()
        ResetRegistry()
        ClassRegistry.setLicensingValue()
        ClassRegistry.setMasterValue("山田 太郎", "", "1234")
        ' With a trial under way each start here shows DialogTrial, which the driver answers with
        ' OK.
        StartTrial()
        Using d = New ModalDriver().Answer(DialogResult.OK)
            Dim main = Start()
            Try
                Assert.Equal(New String() {"DialogTrial"}, d.Forms.ToArray())
                Assert.True(main.mnuRegKey.Enabled)
                ' Answering No keeps the user information.
                d.Answer(DialogResult.No)
                main.mnuRegClear.PerformClick()
                Assert.Equal("山田 太郎", RegValue(Master, "User"))
                d.Answer(DialogResult.Yes)
                main.mnuRegClear.PerformClick()
                ' There is one message per click, so Yes brings no further box.
                Assert.Equal(2, d.Messages.Count)
                Assert.Null(RegValue(Master, "User"))
                Assert.Null(RegValue(Master, "Code"))
                ' The globals are cleared to empty strings and the key menu goes off again.
                Assert.Equal("", RegUserName)
                Assert.Equal("", RegCodeNumber)
                Assert.Equal(0, ModeFlag)
                Assert.False(main.mnuRegKey.Enabled)
            Finally
                Quit(main)
            End Try
        End Using
        ' The trial's state and limit survive the clear.
        Assert.Equal("1", CStr(RegValue(Setting, "State")))
        Assert.NotNull(RegValue("Software\Pelvolor\Common", "4453"))
        Using d = New ModalDriver().Answer(DialogResult.OK)
            Dim main = Start()
            Quit(main)
            ' The next start reads no user back and still shows DialogTrial.
            Assert.True(String.IsNullOrEmpty(RegUserName))
            Assert.Equal(New String() {"DialogTrial"}, d.Forms.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub TheTrialShowsItsDaysLeftThenLocksTheProgramOnceExpired()
        ResetRegistry()
        ClassRegistry.setLicensingValue()
        StartTrial()
        Dim text As String = Nothing
        Using d = New ModalDriver().Then_(Sub(f)
                                              text = DirectCast(f, DialogTrial).Label1.Text
                                              ' The label is read while the dialog is shown, then
                                              ' the dialog is closed with OK directly.
                                              f.DialogResult = DialogResult.OK
                                          End Sub)
            Dim main = Start()
            Try
                Assert.Equal(New String() {"DialogTrial"}, d.Forms.ToArray())
                ' Either count of days left is accepted for a limit set 30 days ahead.
                Assert.Matches("あと(29|30)日", text)
                Assert.False(Locked(main))
            Finally
                Quit(main)
            End Try
        End Using
        ' A limit of yesterday makes the start show DialogTrialEnd and lock the program.
        SetTrialLimit(Date.Today.AddDays(-1))
        Using d As New ModalDriver()
            Dim main = Start()
            Try
                Assert.Equal(New String() {"DialogTrialEnd"}, d.Forms.ToArray())
                Assert.True(Locked(main))
            Finally
                Quit(main)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TheTrialNoteOutlivesADeletedRegistryAndLocksTheProgram()
        ResetRegistry()
        ClassRegistry.setLicensingValue()
        ' No note exists before a trial starts.
        Assert.Equal(0, ClassLicense.CheckLicenseNote())
        StartTrial()
        ' A second start of the trial still leaves the check at 1.
        StartTrial()
        ' The note lies in the application-data folder, outside the registry.
        Dim note = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), REG_FILE_NAME)
        Assert.True(File.Exists(note))
        Assert.Equal(1, ClassLicense.CheckLicenseNote())
        ' An extra line appended to the note does not change the check's result.
        File.AppendAllText(note, "9999" & vbTab & "2026/01/01 00:00:00" & vbCrLf)
        Assert.Equal(1, ClassLicense.CheckLicenseNote())

        ' Removing the whole registry tree takes away the licensing flag, the state and the limit,
        ' but not the note.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Pelvolor")
        ' The start asks for licensing again, then shows the locked message, which the driver
        ' answers with OK.
        Using d = New ModalDriver().Then_(Sub(f) DirectCast(f, DialogLicensing).OK_Button.PerformClick()).Answer(DialogResult.OK)
            Dim main = Start()
            Try
                Assert.Equal(New String() {LockedMessage}, d.Messages.ToArray())
                Assert.True(Locked(main))
            Finally
                Quit(main)
            End Try
        End Using
        ' 次の起動も試用期限がないのでロックされたまま
        Assert.Equal("1", CStr(RegValue(Setting, "State")))
        Using d = New ModalDriver().Answer(DialogResult.OK)
            Dim main = Start()
            Try
                Assert.Equal(New String() {LockedMessage}, d.Messages.ToArray())
                Assert.True(Locked(main))
            Finally
                Quit(main)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SerialFormationGivesEighteenKeyCharactersForTheRegisteredNameAndCode()
        ' The expected width is the sum of the three key boxes' maximum lengths, eighteen by the
        ' test's name; the form is needed only to read them.
        Dim boxes = New RegLicense()
        Dim width = boxes.KeyNum1.MaxLength + boxes.KeyNum2.MaxLength + boxes.KeyNum3.MaxLength
        boxes.Dispose()
        Dim serials As New List(Of String)
        ' The four inputs are empty, a name with a code, the same name with another code, and
        ' another name with the same code; all four codes must differ.
        For Each pair In {({"", ""}), ({"山田 太郎", "1234"}), ({"山田 太郎", "1235"}), ({"山田 次郎", "1234"})}
            ' The result is left in the global SerialCode rather than returned.
            ClassLicense.Serial_Formation(pair(0), pair(1))
            Assert.Equal(width, Len(SerialCode))
            ' The code may contain only upper-case letters and digits.
            Assert.Matches("^[0-9A-Z]+$", SerialCode)
            serials.Add(SerialCode)
        Next
        Assert.Equal(serials.Count, serials.Distinct().Count())
        ' 同じ入力には同じコード、Nothing は "" と同じ
        ClassLicense.Serial_Formation("山田 太郎", "1234")
        Assert.Equal(serials(1), SerialCode)
        ClassLicense.Serial_Formation(Nothing, Nothing)
        Assert.Equal(serials(0), SerialCode)
    End Sub

End Class
