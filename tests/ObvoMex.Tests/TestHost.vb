' Helpers shared by the tests: one test at a time (the program keeps its state in modules, the
' registry and one database), the sample database, the registry, and a driver that answers the
' program's modal dialogs and message boxes while a test's call runs.
Imports System.IO
Imports System.Data.Odbc
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestHost

    ''' <summary>The DSN of the test database (scripts/host-setup.sh writes it).</summary>
    Public Const TestDsn As String = "RFMTEST"

    ''' <summary>The repository's root, found from the test assembly's folder.</summary>
    Public Function RepoRoot() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until d Is Nothing OrElse File.Exists(Path.Combine(d.FullName, "db", "sample.sql"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    Public Function OpenTestDb() As OdbcConnection
        Dim cn As New OdbcConnection("dsn=" & TestDsn & ";UID=rfm;PWD=rfm;")
        cn.Open()
        Return cn
    End Function

    ''' <summary>Drops every table of the test database and loads db/sample.sql into it.</summary>
    Public Sub LoadSampleDb()
        Using cn = OpenTestDb()
            Dim tables As New List(Of String)
            Using cmd As New OdbcCommand("SHOW TABLES", cn), r = cmd.ExecuteReader()
                While r.Read()
                    tables.Add(r.GetString(0))
                End While
            End Using
            For Each t In tables
                Exec(cn, "DROP TABLE `" & t & "`")
            Next
            Dim text = File.ReadAllText(Path.Combine(RepoRoot(), "db", "sample.sql"))
            For Each stmt In text.Split(New String() {";" & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim lines = stmt.Split(ChrW(10)).Where(Function(l) Not l.StartsWith("--"))
                Dim sql = String.Join(vbLf, lines).Trim()
                If sql.Length > 0 Then Exec(cn, sql)
            Next
        End Using
    End Sub

    Public Sub Exec(cn As OdbcConnection, sql As String)
        Using cmd As New OdbcCommand(sql, cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The first column of the first row of a query on the test database.</summary>
    Public Function Scalar(sql As String) As Object
        Using cn = OpenTestDb(), cmd As New OdbcCommand(sql, cn)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Fills setting slot i as the settings dialog stores it, for the test database: type "40", DSN
    ''' RFMTEST, customers/purchases, RFM into rfm_code/rank_code (flag select_flag) when output1 is
    ''' "1", into the table 分析結果 when output2 is "1", decile table デシル分析結果 (these are the
    ''' tables the dialog creates), the borders R 30/90/180/365/366, F 10/9/5/2/1,
    ''' M 150000/149999/60000/20000/5000 and ConID 100 + i. The rank grid a(,,,i) is left as it is.
    ''' Choose it in TopMain.SelectRule to load it into the globals.
    ''' </summary>
    Public Sub FillTestSlot(i As Short, name As String, Optional output1 As String = "1", Optional output2 As String = "1")
        AnalysisRuleName(i) = name : ConID(i) = 100 + i : RuleDataCheck(i) = "0"
        dbFileType(i) = "40" : dbServerName(i) = TestDsn : dbUserID(i) = "rfm" : dbFilePasswd(i) = "rfm"
        dbFileName(i) = "" : dbDatabaseName(i) = "" : StartDate(i) = ""
        OutputTable1(i) = output1 : OutputTable1b(i) = output1 : OutputTable2(i) = output2 : OutputTable2b(i) = output2
        UseSelectField(i) = output1 : chkRFM(i) = "1" : chkDecile(i) = "1"
        dbMainTableName(i) = "customers" : dbMainLinkField(i) = "customer_id" : dbCustomerNameField(i) = "customer_name"
        dbRFMField(i) = "rfm_code" : dbRankField(i) = "rank_code" : dbSelectField(i) = "select_flag"
        dbSubTableName(i) = "purchases" : dbSubLinkField(i) = "customer_id" : dbDateField(i) = "purchase_date" : dbMoneyField(i) = "amount"
        dbRFMTableName(i) = "分析結果" : dbRFMLinkField(i) = "顧客ID" : dbRFMSettingIDField(i) = "設定名ID"
        dbRFMDateField(i) = "分析日" : dbRFMField2(i) = "RFM値" : dbRankField2(i) = "ランク値"
        dbDecileTableName(i) = "デシル分析結果" : dbDecileSettingIDField(i) = "設定名ID" : dbDecileDateField(i) = "分析日"
        dbDecileSDateField(i) = "期間開始日" : dbDecileEDateField(i) = "期間終了日" : dbDecileZoneField(i) = "デシル区分"
        dbDecileUCountField(i) = "顧客数" : dbDecileAmountField(i) = "購買額小計" : dbDecileRateField(i) = "構成比率" : dbDecileTotalRateField(i) = "累積比率"
        borderR5(i) = 30 : borderR4(i) = 90 : borderR3(i) = 180 : borderR2(i) = 365 : borderR1(i) = 366
        borderF5(i) = 10 : borderF4(i) = 9 : borderF3(i) = 5 : borderF2(i) = 2 : borderF1(i) = 1
        borderM5(i) = 150000 : borderM4(i) = 149999 : borderM3(i) = 60000 : borderM2(i) = 20000 : borderM1(i) = 5000
        If RuleCount < i Then RuleCount = i
    End Sub

    ''' <summary>Removes the program's registry keys and its trial note file: a first start.</summary>
    Public Sub ResetRegistry()
        Try
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Pelvolor")
        Catch ex As ArgumentException
        End Try
        Dim note = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), REG_FILE_NAME)
        If File.Exists(note) Then File.Delete(note)
    End Sub

    ''' <summary>Types the file name into Mono's save dialog and presses its save button.</summary>
    Public Sub SaveAs(dialog As Form, file As String)
        Dim controls As New List(Of Control)
        Dim walk As Action(Of Control) = Sub(c)
                                             controls.Add(c)
                                             For Each k As Control In c.Controls : walk(k) : Next
                                         End Sub
        walk(dialog)
        controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        dialog.AcceptButton.PerformClick()
    End Sub

End Module

''' <summary>
''' Answers the forms that open modally (message boxes and the program's dialogs) while a test's
''' call runs: each one is handed, in order, to the next queued action. A message box is answered by
''' its DialogResult; its text is kept in Messages. With no action left, a form is cancelled.
''' </summary>
Public NotInheritable Class ModalDriver
    Implements IDisposable

    Private ReadOnly actions As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 40}
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Forms As New List(Of String)

    Public Sub New()
        timer.Start()
    End Sub

    ''' <summary>Queues an action for the next modal form.</summary>
    Public Function Then_(action As Action(Of Form)) As ModalDriver
        actions.Enqueue(action)
        Return Me
    End Function

    ''' <summary>Queues the answer to the next message box (or the result of the next dialog).</summary>
    Public Function Answer(result As DialogResult) As ModalDriver
        Return Then_(Sub(f) f.DialogResult = result)
    End Function

    Public ReadOnly Property Pending As Integer
        Get
            Return actions.Count
        End Get
    End Property

    Private Sub Tick(sender As Object, e As EventArgs) Handles timer.Tick
        ' A form that has closed may open again (default instances): answer it again then.
        seen.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f) Then
                seen.Add(f)
                Forms.Add(f.GetType().Name)
                Dim text = MessageText(f)
                If text IsNot Nothing Then Messages.Add(text)
                If actions.Count > 0 Then
                    actions.Dequeue()(f)
                Else
                    f.DialogResult = DialogResult.Cancel
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>The text of a message box form (Mono keeps it in a private field), else Nothing.</summary>
    Private Shared Function MessageText(f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If fi Is Nothing Then Return Nothing
        Return CStr(fi.GetValue(f))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class
