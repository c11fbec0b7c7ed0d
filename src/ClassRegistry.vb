Module ClassRegistry

    '----- レジストリアクセス用定数 ---------------------------------------------------------------------
    Private Const conBaseKeyName As String = "Software\Pelvolor\ObvoMex"

    'ユーザー設定
    Private Const conRegKeyMaster As String = "Software\Pelvolor\ObvoMex\Master"
    ''' <summary>
    ''' Holds a single value, Program, written by setFilePathValue.
    ''' </summary>
    Private Const conRegKeyFilePath As String = "Software\Pelvolor\ObvoMex\FilePath"
    ''' <summary>
    ''' Key for the Version, State, Licensing and WindowPos values; getStateValue and
    ''' getLicensingValue open it with CreateSubKey, so reading also creates it when absent.
    ''' </summary>
    Private Const conRegKeySetting As String = "Software\Pelvolor\ObvoMex\Setting"
    ''' <summary>
    ''' Common and Serial are siblings of the ObvoMex key, not children, so deleting the ObvoMex
    ''' tree does not remove them.
    ''' </summary>
    Private Const conRegKeyCommon As String = "Software\Pelvolor\Common"
    Private Const conRegKeySerial As String = "Software\Pelvolor\Serial"

    '接続情報
    Private Const conRegKey As String = "Software\Pelvolor\ObvoMex"
    Private Const conRegKeyConnect As String = "Software\Pelvolor\ObvoMex\Connect"

    ''' <summary>
    ''' Stores the user and group as given and the code as the Encrypt result under the Master key,
    ''' creating the key if needed. Any registry error is discarded, so a caller cannot tell whether
    ''' the values were saved.
    ''' </summary>
    Public Sub setMasterValue(ByRef InputUser As String, ByRef InputGroupName As String, ByRef InputCode As String)
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyMaster

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            ' CreateSubKey opens the key for writing, or makes it when absent, so the first save
            ' works on a profile that has no settings yet.
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            regKey.SetValue("User", InputUser)
            regKey.SetValue("Group", InputGroupName)

            ' CryptFlag is set before Encrypt runs and the result is read from CryptCode after it
            ' returns; rule passwords use the same pattern with "Pass" and CryptPasswd, so these
            ' three steps must stay in this order.
            CryptFlag = "Code"
            Encrypt(InputCode)
            regKey.SetValue("Code", CryptCode)

            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Loads the user, group and decrypted code into RegUserName, RegGroupName and RegCodeNumber.
    ''' Each value is assigned only when present, so an absent value leaves its variable as it was.
    ''' </summary>
    Public Sub getMasterValue()
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyMaster

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            ' Without a second argument OpenSubKey opens read-only and returns Nothing for a
            ' missing key, which makes the first GetValue throw into the Catch.
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName)

            If Not IsNothing(regKey.GetValue("User")) Then RegUserName = regKey.GetValue("User").ToString()
            If Not IsNothing(regKey.GetValue("Group")) Then RegGroupName = regKey.GetValue("Group").ToString()


            If Not IsNothing(regKey.GetValue("Code")) Then CryptCode = regKey.GetValue("Code").ToString()
            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
            ' When the Master key is absent, the handler creates it so that later opens and writes
            ' find it.
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)
        End Try
        ' Decryption runs whether or not the read succeeded, so with no stored code it works on
        ' whatever CryptCode already held; the plain result arrives in OrgCode.
        CryptFlag = "Code"
        Decrypt(CryptCode)
        RegCodeNumber = OrgCode
    End Sub


    ''' <summary>
    ''' Stores c as ControlID under Master. An Integer is written by SetValue as a DWORD, which
    ''' getControlID reads back as a number.
    ''' </summary>
    Public Sub setControlID(ByVal c As Integer)
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyMaster

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)
            regKey.SetValue("ControlID", c)
            '-- レジストリキーを閉じる --
            regKey.Close()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the stored ControlID, or 1 when the Master key exists but has no ControlID value.
    ''' When the key itself is absent, the Catch creates it and the function returns Integer's
    ''' default of 0, so callers can receive 0 as well as 1 for an unset ID.
    ''' </summary>
    Public Function getControlID() As Integer
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyMaster

        Try
            Dim regKey As Microsoft.Win32.RegistryKey

            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName)

            If Not IsNothing(regKey.GetValue("ControlID")) Then
                getControlID = regKey.GetValue("ControlID")

            Else
                getControlID = 1
            End If
            '-- レジストリキーを閉じる --
            regKey.Close()

        Catch ex As Exception
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

        End Try


    End Function


    ''' <summary>
    ''' Saves three serial parts under the Master key, with wType choosing the value names: 1 writes
    ''' Key1–Key3, 3 writes Key4–Key6, and any other value creates the key but writes nothing. For
    ''' example, wType 3 with parts A, B and C stores A in Key4, B in Key5 and C in Key6.
    ''' </summary>
    Public Sub setSerialValue(ByRef SerialKey1 As String, ByRef SerialKey2 As String, ByRef SerialKey3 As String, ByVal wType As Short)

        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyMaster


        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            If wType = 1 Then
                regKey.SetValue("Key1", CType(SerialKey1, Object))
                regKey.SetValue("Key2", CType(SerialKey2, Object))
                regKey.SetValue("Key3", CType(SerialKey3, Object))
            ElseIf wType = 3 Then
                regKey.SetValue("Key4", CType(SerialKey1, Object))
                regKey.SetValue("Key5", CType(SerialKey2, Object))
                regKey.SetValue("Key6", CType(SerialKey3, Object))
            End If

            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the three parts joined without separators as one value, bmp7, under the Serial key
    ''' rather than Master; parts "AB", "CD" and "EF" are stored as "ABCDEF", so the boundaries
    ''' between parts are not kept.
    ''' </summary>
    Public Sub setSerialValueLM(ByRef SerialKey1 As String, ByRef SerialKey2 As String, ByRef SerialKey3 As String)

        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySerial

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)
            Dim strRegKey As String

            strRegKey = SerialKey1 & SerialKey2 & SerialKey3
            regKey.SetValue("bmp7", strRegKey)

            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reads Key1–Key3 from Master into RegSerialKey1–RegSerialKey3 when wType is 1; an absent
    ''' value leaves its variable unchanged, and an absent key is created by the Catch.
    ''' </summary>
    Public Sub getSerialValue(ByVal wType As Short)
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyMaster

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName)

            If wType = 1 Then
                If Not IsNothing(regKey.GetValue("Key1")) Then RegSerialKey1 = regKey.GetValue("Key1").ToString()
                If Not IsNothing(regKey.GetValue("Key2")) Then RegSerialKey2 = regKey.GetValue("Key2").ToString()
                If Not IsNothing(regKey.GetValue("Key3")) Then RegSerialKey3 = regKey.GetValue("Key3").ToString()
            ElseIf wType = 3 Then
            End If

            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)
        End Try
    End Sub


    ''' <summary>
    ''' Removes the user, group, code and first serial set from Master. DeleteValue with one
    ''' argument throws when a value is missing, and the Catch then ends the sequence, so values
    ''' after the first missing one stay. ControlID and Key4–Key6 are not touched.
    ''' </summary>
    Public Sub delMasterValue()
        Try
            Dim regKey As Microsoft.Win32.RegistryKey

            regKey = Microsoft.Win32.Registry.CurrentUser
            ' Passing True opens the key writable, which DeleteValue requires; a missing Master
            ' key gives Nothing and the first DeleteValue throws into the Catch.
            regKey = regKey.OpenSubKey(conRegKeyMaster, True)

            regKey.DeleteValue("User")
            regKey.DeleteValue("Group")
            regKey.DeleteValue("Code")
            regKey.DeleteValue("Key1")
            regKey.DeleteValue("Key2")
            regKey.DeleteValue("Key3")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes Key1–Key3 from Master without a Try, so a missing Master key or value raises an
    ''' exception to the caller, and a missing Key1 leaves Key2 and Key3 in place.
    ''' </summary>
    Public Sub delSerialValue()
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.CurrentUser
        regKey = regKey.OpenSubKey(conRegKeyMaster, True)

        regKey.DeleteValue("Key1")
        regKey.DeleteValue("Key2")
        regKey.DeleteValue("Key3")
    End Sub


    ''' <summary>
    ''' Records the full path of an executable with a fixed file name in the application's own
    ''' directory, as the Program value under FilePath.
    ''' </summary>
    Public Sub setFilePathValue()
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyFilePath

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            Dim strProgramPath As String
            strProgramPath = My.Application.Info.DirectoryPath & "\BitRFM.exe"
            regKey.SetValue("Program", strProgramPath)
            regKey.Close()
        Catch ex As Exception
        End Try
    End Sub


    Public Sub setVersionValue()
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySetting

        ' RegVersion is assigned before the Try, so it holds the running version even if the
        ' registry write fails.
        RegVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            regKey.SetValue("Version", RegVersion)

            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Writes val as State under Setting. A Short is not an Int32, so SetValue stores it as its
    ''' string form, which getStateValue parses back with Short.Parse.
    ''' </summary>
    Public Sub setStateValue(ByVal val As Short)
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySetting

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            regKey.SetValue("State", val)
            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Resets State to 0, written as an Integer DWORD; getStateValue still reads it because the
    ''' value is turned into the string "0" before parsing.
    ''' </summary>
    Public Sub setPrimaryStateValue()
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySetting

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            regKey.SetValue("State", 0)
            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sets the trial limit only once: if the Common key already holds a positive 4453 value, it
    ''' returns -1 and writes nothing. Otherwise it takes the date 30 days from now, writes it as a
    ''' hexadecimal number under Common and as binary year, month and day under the base key, and
    ''' returns 0.
    ''' </summary>
    Public Function setTrialLimitValue() As Short
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String
        Dim regKeyName2 As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyCommon
        regKeyName2 = conBaseKeyName

        Try

            Dim rDt As DateTime
            Dim dt As DateTime
            dt = DateTime.Now
            ' The limit is 30 calendar days after the current local date and time; only its year,
            ' month and day are stored.
            rDt = dt.AddDays(30)

            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            ' An absent value converts to 0, because Convert.ToInt32 of a null string with a base
            ' returns 0, so a first run goes on; text that is not hexadecimal throws and the Catch
            ' discards it.
            If Convert.ToInt32((regKey.GetValue("4453")), 16) > 0 Then
                Return -1
            End If

            Dim hexValue As String
            ' The date is formatted as the eight digits yyyyMMdd, parsed as a decimal Integer and
            ' written in base 16 (the decimal 255 would become "ff"); getTrialLimitValue reverses
            ' this by parsing base 16 and reading the decimal digits back by position.
            hexValue = Convert.ToString(Integer.Parse(rDt.ToString("yyyyMMdd")), 16)
            regKey.SetValue("4453", hexValue)
            '-- レジストリキーを閉じる --
            regKey.Close()

            Dim regKey2 As Microsoft.Win32.RegistryKey
            regKey2 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName2)

            ' The same date is also written under the ObvoMex key as year, month and day in binary
            ' strings; month 12, for example, is stored as "1100". getTrialLimitValue accepts the
            ' limit only when both copies agree.
            regKey2.SetValue("100", Convert.ToString(Integer.Parse(rDt.ToString("yyyy")), 2))
            regKey2.SetValue("010", Convert.ToString(Integer.Parse(rDt.ToString("MM")), 2))
            regKey2.SetValue("001", Convert.ToString(Integer.Parse(rDt.ToString("dd")), 2))
            regKey2.Close()
            Return 0

        Catch ex As Exception
        End Try

    End Function


    ''' <summary>
    ''' Loads the stored version string into RegVersion. Only NullReferenceException is caught: a
    ''' missing Setting key or Version value leaves RegVersion unchanged, and the handler creates
    ''' the key.
    ''' </summary>
    Public Sub getVersionValue()
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySetting

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName)

            RegVersion = regKey.GetValue("Version").ToString()
            '-- レジストリキーを閉じる --
            regKey.Close()

        Catch ex As System.NullReferenceException
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

        End Try

    End Sub

    ''' <summary>
    ''' Returns State parsed as a Short and also copies it into the shared StateValue. If the value
    ''' is missing or does not parse, the Catch shows a warning that required registry data is
    ''' absent, opens DialogTrialEnd modally, enables TopMain.mnuReg, disables TopMain.mnuFile and
    ''' lets the function return 0.
    ''' </summary>
    Public Function getStateValue() As Short
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySetting

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            ' CreateSubKey makes the Setting key if it is missing, so the failure path below comes
            ' from the value and not from a missing key.
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            ' The value is turned into a String before Short.Parse, so the string form written by
            ' setStateValue and the DWORD written by setPrimaryStateValue parse the same way; an
            ' absent value gives Nothing, which Short.Parse rejects.
            StateValue = Short.Parse(CType(regKey.GetValue("State"), String))

            '-- レジストリキーを閉じる --
            regKey.Close()
            getStateValue = StateValue
        Catch ex As Exception
            MessageBox.Show("レジストリに必要な情報がないので正常な処理ができません。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            DialogTrialEnd.ShowDialog()
            TopMain.mnuReg.Enabled = True
            TopMain.mnuFile.Enabled = False

        End Try

    End Function

    ''' <summary>
    ''' Returns 1 when the Common key holds a positive 4453 value. It returns 0 when the value is
    ''' absent (read as 0) or zero, and also when the key is missing or the text is not hexadecimal,
    ''' because both of those end in the Catch.
    ''' </summary>
    Public Function getCommonValue() As Short
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyCommon

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName)
            Dim Temp As String
            ' Assigning the Integer to a String keeps its decimal digits; the comparison below
            ' converts them back to a number.
            Temp = Convert.ToInt32((regKey.GetValue("4453")), 16)
            If Temp > 0 Then
                getCommonValue = 1
                Exit Function
            End If

            '-- レジストリキーを閉じる --
            regKey.Close()

        Catch ex As Exception
            getCommonValue = 0

        End Try
    End Function

    ''' <summary>
    ''' Returns the trial end date only when the hexadecimal copy under Common and the binary copy
    ''' under ObvoMex give the same day. Otherwise it returns the 1900/01/01 sentinel.
    ''' </summary>
    Public Function getTrialLimitValue() As DateTime
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String
        Dim regKeyName2 As String

        '-- レジストリキー名 --
        regKeyName = conRegKeyCommon
        regKeyName2 = conBaseKeyName

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName)

            Dim strInstallDate As String
            ' The base-16 text is turned back into an Integer and kept as its decimal digits, the
            ' eight characters yyyyMMdd that the Substring calls split at positions 0, 4 and 6. An
            ' absent value gives "0", and the check below returns the sentinel.
            strInstallDate = Convert.ToInt32((regKey.GetValue("4453")), 16)
            '-- レジストリキーを閉じる --
            regKey.Close()
            If strInstallDate = 0 Then
                getTrialLimitValue = "1900/01/01"
                Exit Function
            End If

            Dim sdate As New DateTime(CInt(strInstallDate.Substring(0, 4)), CInt(strInstallDate.Substring(4, 2)), CInt(strInstallDate.Substring(6, 2)))

            Dim regKey2 As Microsoft.Win32.RegistryKey
            regKey2 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName2)

            Dim strLimitYear As String
            Dim strLimitMonth As String
            Dim strLimitDay As String

            ' Each base-2 string is parsed back to its number and kept as decimal text for the
            ' DateTime constructor; an absent part parses as 0.
            strLimitYear = ((Convert.ToInt32((regKey2.GetValue("100")), 2)).ToString)
            strLimitMonth = ((Convert.ToInt32((regKey2.GetValue("010")), 2)).ToString)
            strLimitDay = ((Convert.ToInt32((regKey2.GetValue("001")), 2)).ToString)

            ' eDate starts at DateTime.MinValue and is replaced only when year, month and day are
            ' all nonzero, so a missing part leaves MinValue in place instead of making the
            ' constructor throw.
            Dim eDate As New DateTime
            If strLimitYear <> 0 And strLimitMonth <> 0 And strLimitDay <> 0 Then eDate = New DateTime(CInt(strLimitYear), CInt(strLimitMonth), CInt(strLimitDay))

            regKey2.Close()


            If Date.Compare(sdate, eDate) = 0 Then
                getTrialLimitValue = sdate
                Exit Function
            Else
                getTrialLimitValue = "1900/01/01"
            End If

        Catch ex As System.NullReferenceException
            ' Only a missing key ends here. Malformed data, such as text that is not valid
            ' hexadecimal or binary, or digits too short for the Substring calls, raises a
            ' different exception that this Catch does not handle, so it reaches the caller.
            getTrialLimitValue = "1900/01/01"
        End Try


    End Function

    ''' <summary>
    ''' Writes Licensing = 1 under Setting. An Integer is stored as a DWORD, and this is the only
    ''' value this method writes.
    ''' </summary>
    Public Sub setLicensingValue()
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySetting

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            regKey.SetValue("Licensing", 1)
            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns Licensing parsed as a Short: the DWORD 1 becomes "1" and then 1. It writes the
    ''' result into the shared StateValue, as getStateValue does, so calling it replaces the last
    ''' State read. If the value is absent, Short.Parse throws, the error is discarded, StateValue
    ''' keeps its value and the function returns 0.
    ''' </summary>
    Public Function getLicensingValue() As Short
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySetting

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            StateValue = Short.Parse(CType(regKey.GetValue("Licensing"), String))

            '-- レジストリキーを閉じる --
            regKey.Close()
            getLicensingValue = StateValue
        Catch ex As Exception


        End Try
    End Function


    ''' <summary>
    ''' Saves the window position string unchanged. The Integer result is never assigned, so callers
    ''' always receive 0.
    ''' </summary>
    Public Function setWindowPos(ByVal strWinPos As String) As Integer
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySetting

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            regKey.SetValue("WindowPos", strWinPos)
            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the saved position string. When the Setting key or the WindowPos value is absent,
    ''' the NullReferenceException handler creates the key and returns a fixed fallback string
    ''' instead.
    ''' </summary>
    Public Function getWindowPos() As String
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySetting

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName)

            getWindowPos = regKey.GetValue("WindowPos").ToString()
            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As System.NullReferenceException
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            getWindowPos = "2,-4,-4,1288,778"

        End Try

    End Function

    ''' <summary>
    ''' Copies the shared RegSerialKey1–RegSerialKey3 into Key1–Key3 under the Serial key. The names
    ''' match those under Master but live in a different key, so delMasterValue and delSerialValue
    ''' do not remove them.
    ''' </summary>
    Public Sub setSerialCode()
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKeySerial

        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            regKey.SetValue("Key1", RegSerialKey1)
            regKey.SetValue("Key2", RegSerialKey2)

            regKey.SetValue("Key3", RegSerialKey3)


            '-- レジストリキーを閉じる --
            regKey.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Saves each rule slot from the shared per-rule arrays into its own subkey, Rule0, Rule1 and
    ''' so on, under the base key, then saves that slot's rank table through setRankValue. Saving
    ''' stops at the first slot whose AnalysisRuleName is empty: that slot's subtree is deleted and
    ''' later slots are left as they are. There is no Try here, so a registry error reaches the
    ''' caller.
    ''' </summary>
    Public Sub setRuleValue()

        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String
        Dim i As Short

        ' The bound here and in getRuleValue is ARRAY_MAX, the last rule slot.
        For i = 0 To ARRAY_MAX

            '-- レジストリキー名 --
            regKeyName = conRegKey & "\Rule" & i

            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

            ' The handle is closed before DeleteSubKeyTree so this code does not hold open the key
            ' it removes. With rules in slots 0 and 1 only, Rule0 and Rule1 are written, and Rule2
            ' is deleted together with its Rank and Note children.
            If String.IsNullOrEmpty(AnalysisRuleName(i)) Then
                ' データなしの場合はレジストリから削除
                regKey.Close()
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(regKeyName)
                Exit For
            End If

            ' These three values are always written. From dbFileType onward each field follows one
            ' rule: an empty string deletes the value (False means an already-absent value is not
            ' an error), and anything else is written. The registry thus mirrors the arrays
            ' instead of keeping stale entries, and getRuleValue supplies a default for each
            ' deleted value.
            regKey.SetValue("RuleDataCheck", CType(RuleDataCheck(i), Object))

            regKey.SetValue("ConID", CType(ConID(i), Object))
            regKey.SetValue("AnalysisRuleName", CType(AnalysisRuleName(i), Object))


            ' --------- Fileフィールドのデータ設定 ---------
            ' dbFileType
            If String.IsNullOrEmpty(dbFileType(i)) Then
                ' データなしの場合はレジストリから削除
                regKey.DeleteValue("dbFileType", False)
            Else
                regKey.SetValue("dbFileType", CType(dbFileType(i), Object))
            End If

            ' dbFileName
            If String.IsNullOrEmpty(dbFileName(i)) Then
                regKey.DeleteValue("dbFileName", False)
            Else
                regKey.SetValue("dbFileName", CType(dbFileName(i), Object))
            End If

            ' dbFilePasswd
            'measure for password
            If String.IsNullOrEmpty(dbFilePasswd(i)) Then
                regKey.DeleteValue("dbFilePasswd", False)
            Else
                ' The password is stored only as the Encrypt result: CryptFlag "Pass" is set,
                ' Encrypt runs, and the output is taken from CryptPasswd. getRuleValue reverses
                ' this with Decrypt and OrgPasswd.
                CryptFlag = "Pass"
                Encrypt(dbFilePasswd(i))
                regKey.SetValue("dbFilePasswd", CType(CryptPasswd, Object))
            End If

            ' dbServerName
            If String.IsNullOrEmpty(dbServerName(i)) Then
                regKey.DeleteValue("dbServerName", False)
            Else
                regKey.SetValue("dbServerName", CType(dbServerName(i), Object))
            End If

            ' dbDatabaseName
            If String.IsNullOrEmpty(dbDatabaseName(i)) Then
                regKey.DeleteValue("dbDatabaseName", False)
            Else
                regKey.SetValue("dbDatabaseName", CType(dbDatabaseName(i), Object))
            End If


            ' ---------- Readフィールドのデータ設定 ---------
            ' OutputTable1
            If String.IsNullOrEmpty(OutputTable1(i)) Then
                regKey.DeleteValue("OutputTable1", False)
            Else
                regKey.SetValue("OutputTable1", CType(OutputTable1(i), Object))
            End If

            ' OutputTable2
            If String.IsNullOrEmpty(OutputTable2(i)) Then
                regKey.DeleteValue("OutputTable2", False)
            Else
                regKey.SetValue("OutputTable2", CType(OutputTable2(i), Object))
            End If

            ' OutputTable1b
            If String.IsNullOrEmpty(OutputTable1b(i)) Then
                regKey.DeleteValue("OutputTable1b", False)
            Else
                regKey.SetValue("OutputTable1b", CType(OutputTable1b(i), Object))
            End If

            ' OutputTable2b
            If String.IsNullOrEmpty(OutputTable2b(i)) Then
                regKey.DeleteValue("OutputTable2b", False)
            Else
                regKey.SetValue("OutputTable2b", CType(OutputTable2b(i), Object))
            End If


            If String.IsNullOrEmpty(StartDate(i)) Then
                regKey.DeleteValue("StartDate", False)
            Else
                regKey.SetValue("StartDate", CType(StartDate(i), Object))
            End If


            If String.IsNullOrEmpty(UseSelectField(i)) Then
                regKey.DeleteValue("UseSelectField", False)
            Else
                regKey.SetValue("UseSelectField", CType(UseSelectField(i), Object))
            End If


            ' dbUserID
            If String.IsNullOrEmpty(dbUserID(i)) Then
                regKey.DeleteValue("dbUserID", False)
            Else
                regKey.SetValue("dbUserID", CType(dbUserID(i), Object))
            End If


            ' dbMainTableName
            If String.IsNullOrEmpty(dbMainTableName(i)) Then
                regKey.DeleteValue("dbMainTableName", False)
            Else
                regKey.SetValue("dbMainTableName", CType(dbMainTableName(i), Object))
            End If

            ' dbSubTableName
            If String.IsNullOrEmpty(dbSubTableName(i)) Then
                regKey.DeleteValue("dbSubTableName", False)
            Else
                regKey.SetValue("dbSubTableName", CType(dbSubTableName(i), Object))
            End If

            ' dbMainLinkField
            If String.IsNullOrEmpty(dbMainLinkField(i)) Then
                regKey.DeleteValue("dbMainLinkField", False)
            Else
                regKey.SetValue("dbMainLinkField", CType(dbMainLinkField(i), Object))
            End If


            ' dbCustomerNameField
            If String.IsNullOrEmpty(dbCustomerNameField(i)) Then
                regKey.DeleteValue("dbCustomerNameField", False)
            Else
                regKey.SetValue("dbCustomerNameField", CType(dbCustomerNameField(i), Object))
            End If
            ' dbRFMField
            If String.IsNullOrEmpty(dbRFMField(i)) Then
                regKey.DeleteValue("dbRFMField", False)
            Else
                regKey.SetValue("dbRFMField", CType(dbRFMField(i), Object))
            End If

            ' dbRankField
            If String.IsNullOrEmpty(dbRankField(i)) Then
                regKey.DeleteValue("dbRankField", False)
            Else
                regKey.SetValue("dbRankField", CType(dbRankField(i), Object))
            End If

            ' dbSelectField
            If String.IsNullOrEmpty(dbSelectField(i)) Then
                regKey.DeleteValue("dbSelectField", False)
            Else
                regKey.SetValue("dbSelectField", CType(dbSelectField(i), Object))
            End If

            ' dbSubLinkField
            If String.IsNullOrEmpty(dbSubLinkField(i)) Then
                regKey.DeleteValue("dbSubLinkField", False)
            Else
                regKey.SetValue("dbSubLinkField", CType(dbSubLinkField(i), Object))
            End If

            ' dbDateField
            If String.IsNullOrEmpty(dbDateField(i)) Then
                regKey.DeleteValue("dbDateField", False)
            Else
                regKey.SetValue("dbDateField", CType(dbDateField(i), Object))
            End If

            ' dbMoneyField
            If String.IsNullOrEmpty(dbMoneyField(i)) Then
                regKey.DeleteValue("dbMoneyField", False)
            Else
                regKey.SetValue("dbMoneyField", CType(dbMoneyField(i), Object))
            End If


            ' dbRFMTableName
            If String.IsNullOrEmpty(dbRFMTableName(i)) Then
                regKey.DeleteValue("dbRFMTableName", False)
            Else
                regKey.SetValue("dbRFMTableName", CType(dbRFMTableName(i), Object))
            End If

            ' dbRFMLinkField
            If String.IsNullOrEmpty(dbRFMLinkField(i)) Then
                regKey.DeleteValue("dbRFMLinkField", False)
            Else
                regKey.SetValue("dbRFMLinkField", CType(dbRFMLinkField(i), Object))
            End If

            ' dbRFMSettingIDField
            If String.IsNullOrEmpty(dbRFMSettingIDField(i)) Then
                regKey.DeleteValue("dbRFMSettingIDField", False)
            Else
                regKey.SetValue("dbRFMSettingIDField", CType(dbRFMSettingIDField(i), Object))
            End If

            ' dbRFMDateField
            If String.IsNullOrEmpty(dbRFMDateField(i)) Then
                regKey.DeleteValue("dbRFMDateField", False)
            Else
                regKey.SetValue("dbRFMDateField", CType(dbRFMDateField(i), Object))
            End If

            ' dbRFMField
            If String.IsNullOrEmpty(dbRFMField(i)) Then
                regKey.DeleteValue("dbRFMField", False)
            Else
                regKey.SetValue("dbRFMField", CType(dbRFMField(i), Object))
            End If

            ' dbRFMField2
            If String.IsNullOrEmpty(dbRFMField2(i)) Then
                regKey.DeleteValue("dbRFMField2", False)
            Else
                regKey.SetValue("dbRFMField2", CType(dbRFMField2(i), Object))
            End If
            ' dbRankField2
            If String.IsNullOrEmpty(dbRankField2(i)) Then
                regKey.DeleteValue("dbRankField2", False)
            Else
                regKey.SetValue("dbRankField2", CType(dbRankField2(i), Object))
            End If

            If String.IsNullOrEmpty(chkRFM(i)) Then
                regKey.DeleteValue("chkRFM", False)
            Else
                regKey.SetValue("chkRFM", CType(chkRFM(i), Object))
            End If

            If String.IsNullOrEmpty(chkDecile(i)) Then
                regKey.DeleteValue("chkDecile", False)
            Else
                regKey.SetValue("chkDecile", CType(chkDecile(i), Object))
            End If

            ' dbDecileTableName
            If String.IsNullOrEmpty(dbDecileTableName(i)) Then
                regKey.DeleteValue("dbDecileTableName", False)
            Else
                regKey.SetValue("dbDecileTableName", CType(dbDecileTableName(i), Object))
            End If

            ' dbDecileSettingIDField
            If String.IsNullOrEmpty(dbDecileSettingIDField(i)) Then
                regKey.DeleteValue("dbDecileSettingIDField", False)
            Else
                regKey.SetValue("dbDecileSettingIDField", CType(dbDecileSettingIDField(i), Object))
            End If

            ' dbDecileDateField
            If String.IsNullOrEmpty(dbDecileDateField(i)) Then
                regKey.DeleteValue("dbDecileDateField", False)
            Else
                regKey.SetValue("dbDecileDateField", CType(dbDecileDateField(i), Object))
            End If

            ' dbDecileSDateField
            If String.IsNullOrEmpty(dbDecileSDateField(i)) Then
                regKey.DeleteValue("dbDecileSDateField", False)
            Else
                regKey.SetValue("dbDecileSDateField", CType(dbDecileSDateField(i), Object))
            End If

            ' dbDecileEDateField
            If String.IsNullOrEmpty(dbDecileEDateField(i)) Then
                regKey.DeleteValue("dbDecileEDateField", False)
            Else
                regKey.SetValue("dbDecileEDateField", CType(dbDecileEDateField(i), Object))
            End If

            ' dbDecileZoneField
            If String.IsNullOrEmpty(dbDecileZoneField(i)) Then
                regKey.DeleteValue("dbDecileZoneField", False)
            Else
                regKey.SetValue("dbDecileZoneField", CType(dbDecileZoneField(i), Object))
            End If

            ' dbDecileAmountField
            If String.IsNullOrEmpty(dbDecileAmountField(i)) Then
                regKey.DeleteValue("dbDecileAmountField", False)
            Else
                regKey.SetValue("dbDecileAmountField", CType(dbDecileAmountField(i), Object))
            End If
            ' dbDecileUCountField
            If String.IsNullOrEmpty(dbDecileUCountField(i)) Then
                regKey.DeleteValue("dbDecileUCountField", False)
            Else
                regKey.SetValue("dbDecileUCountField", CType(dbDecileUCountField(i), Object))
            End If

            ' dbDecileRateField
            If String.IsNullOrEmpty(dbDecileRateField(i)) Then
                regKey.DeleteValue("dbDecileRateField", False)
            Else
                regKey.SetValue("dbDecileRateField", CType(dbDecileRateField(i), Object))
            End If
            ' dbDecileTotalRateField
            If String.IsNullOrEmpty(dbDecileTotalRateField(i)) Then
                regKey.DeleteValue("dbDecileTotalRateField", False)
            Else
                regKey.SetValue("dbDecileTotalRateField", CType(dbDecileTotalRateField(i), Object))
            End If


            If String.IsNullOrEmpty(borderR5(i)) Then
                regKey.DeleteValue("borderR5", False)
            Else
                regKey.SetValue("borderR5", CType(borderR5(i), Object))
            End If

            If String.IsNullOrEmpty(borderR4(i)) Then
                regKey.DeleteValue("borderR4", False)
            Else
                regKey.SetValue("borderR4", CType(borderR4(i), Object))
            End If
            If String.IsNullOrEmpty(borderR3(i)) Then
                regKey.DeleteValue("borderR3", False)
            Else
                regKey.SetValue("borderR3", CType(borderR3(i), Object))
            End If
            If String.IsNullOrEmpty(borderR2(i)) Then
                regKey.DeleteValue("borderR2", False)
            Else
                regKey.SetValue("borderR2", CType(borderR2(i), Object))
            End If
            If String.IsNullOrEmpty(borderR1(i)) Then
                regKey.DeleteValue("borderR1", False)
            Else
                regKey.SetValue("borderR1", CType(borderR1(i), Object))
            End If

            If String.IsNullOrEmpty(borderF5(i)) Then
                regKey.DeleteValue("borderF5", False)
            Else
                regKey.SetValue("borderF5", CType(borderF5(i), Object))
            End If

            If String.IsNullOrEmpty(borderF4(i)) Then
                regKey.DeleteValue("borderF4", False)
            Else
                regKey.SetValue("borderF4", CType(borderF4(i), Object))
            End If
            If String.IsNullOrEmpty(borderF3(i)) Then
                regKey.DeleteValue("borderF3", False)
            Else
                regKey.SetValue("borderF3", CType(borderF3(i), Object))
            End If
            If String.IsNullOrEmpty(borderF2(i)) Then
                regKey.DeleteValue("borderF2", False)
            Else
                regKey.SetValue("borderF2", CType(borderF2(i), Object))
            End If
            If String.IsNullOrEmpty(borderF1(i)) Then
                regKey.DeleteValue("borderF1", False)
            Else
                regKey.SetValue("borderF1", CType(borderF1(i), Object))
            End If

            If String.IsNullOrEmpty(borderM5(i)) Then
                regKey.DeleteValue("borderM5", False)
            Else
                regKey.SetValue("borderM5", CType(borderM5(i), Object))
            End If

            If String.IsNullOrEmpty(borderM4(i)) Then
                regKey.DeleteValue("borderM4", False)
            Else
                regKey.SetValue("borderM4", CType(borderM4(i), Object))
            End If
            If String.IsNullOrEmpty(borderM3(i)) Then
                regKey.DeleteValue("borderM3", False)
            Else
                regKey.SetValue("borderM3", CType(borderM3(i), Object))
            End If
            If String.IsNullOrEmpty(borderM2(i)) Then
                regKey.DeleteValue("borderM2", False)
            Else
                regKey.SetValue("borderM2", CType(borderM2(i), Object))
            End If
            If String.IsNullOrEmpty(borderM1(i)) Then
                regKey.DeleteValue("borderM1", False)
            Else
                regKey.SetValue("borderM1", CType(borderM1(i), Object))
            End If
            '-- レジストリキーを閉じる --
            regKey.Close()
            ' The rank table is written after the slot's values, and only for slots that passed
            ' the empty-name check above.
            setRankValue(i)
        Next

    End Sub


    ''' <summary>
    ''' Loads rule slots from Rule0 upward into the shared per-rule arrays, stopping at the first
    ''' missing RuleN key, and loads each slot's rank table with getRankValue. Missing values take
    ''' the defaults passed to GetValue: an empty string for names and fields, and "0" for the
    ''' output-table, UseSelectField and check fields. Slots past the stopping point keep whatever
    ''' the arrays already held.
    ''' </summary>
    Public Sub getRuleValue()
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String
        Dim i As Short

        For i = 0 To ARRAY_MAX

            '-- レジストリキー名 --
            regKeyName = conRegKey & "\Rule" & i

            Dim regKey As Microsoft.Win32.RegistryKey
            ' The key is opened read-only; Nothing marks the end of the stored slots.
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName, False)
            If regKey Is Nothing Then Exit For

            ' DirectCast to String needs the stored value to be a string, which holds for the
            ' values setRuleValue writes from strings.
            RuleDataCheck(i) = DirectCast(regKey.GetValue("RuleDataCheck", ""), String)
            ConID(i) = DirectCast(regKey.GetValue("ConID", "0"), Integer)
            AnalysisRuleName(i) = DirectCast(regKey.GetValue("AnalysisRuleName", ""), String)

            dbFileType(i) = DirectCast(regKey.GetValue("dbFileType", ""), String)
            dbFileName(i) = DirectCast(regKey.GetValue("dbFileName", ""), String)


            Dim strTmp As String

            ' An absent password yields an empty string that still goes through Decrypt, so
            ' dbFilePasswd(i) is always taken from OrgPasswd.
            strTmp = DirectCast(regKey.GetValue("dbFilePasswd", ""), String)
            CryptFlag = "Pass"
            Decrypt(strTmp)
            dbFilePasswd(i) = OrgPasswd

            dbServerName(i) = DirectCast(regKey.GetValue("dbServerName", ""), String)
            dbDatabaseName(i) = DirectCast(regKey.GetValue("dbDatabaseName", ""), String)
            dbUserID(i) = DirectCast(regKey.GetValue("dbUserID", ""), String)

            OutputTable1(i) = DirectCast(regKey.GetValue("OutputTable1", "0"), String)
            OutputTable2(i) = DirectCast(regKey.GetValue("OutputTable2", "0"), String)
            OutputTable1b(i) = DirectCast(regKey.GetValue("OutputTable1b", "0"), String)
            OutputTable2b(i) = DirectCast(regKey.GetValue("OutputTable2b", "0"), String)
            StartDate(i) = DirectCast(regKey.GetValue("StartDate", ""), String)
            UseSelectField(i) = DirectCast(regKey.GetValue("UseSelectField", "0"), String)
            dbMainTableName(i) = DirectCast(regKey.GetValue("dbMainTableName", ""), String)
            dbSubTableName(i) = DirectCast(regKey.GetValue("dbSubTableName", ""), String)
            dbMainLinkField(i) = DirectCast(regKey.GetValue("dbMainLinkField", ""), String)
            dbCustomerNameField(i) = DirectCast(regKey.GetValue("dbCustomerNameField", ""), String)
            dbRFMField(i) = DirectCast(regKey.GetValue("dbRFMField", ""), String)
            dbRankField(i) = DirectCast(regKey.GetValue("dbRankField", ""), String)
            dbSelectField(i) = DirectCast(regKey.GetValue("dbSelectField", ""), String)
            dbSubLinkField(i) = DirectCast(regKey.GetValue("dbSubLinkField", ""), String)
            dbDateField(i) = DirectCast(regKey.GetValue("dbDateField", ""), String)
            dbMoneyField(i) = DirectCast(regKey.GetValue("dbMoneyField", ""), String)

            dbRFMTableName(i) = DirectCast(regKey.GetValue("dbRFMTableName", ""), String)
            dbRFMLinkField(i) = DirectCast(regKey.GetValue("dbRFMLinkField", ""), String)
            dbRFMSettingIDField(i) = DirectCast(regKey.GetValue("dbRFMSettingIDField", ""), String)
            dbRFMDateField(i) = DirectCast(regKey.GetValue("dbRFMDateField", ""), String)
            dbRFMField2(i) = DirectCast(regKey.GetValue("dbRFMField2", ""), String)
            dbRankField2(i) = DirectCast(regKey.GetValue("dbRankField2", ""), String)
            chkRFM(i) = DirectCast(regKey.GetValue("chkRFM", "0"), String)
            chkDecile(i) = DirectCast(regKey.GetValue("chkDecile", "0"), String)

            dbDecileTableName(i) = DirectCast(regKey.GetValue("dbDecileTableName", ""), String)
            dbDecileSettingIDField(i) = DirectCast(regKey.GetValue("dbDecileSettingIDField", ""), String)
            dbDecileDateField(i) = DirectCast(regKey.GetValue("dbDecileDateField", ""), String)
            dbDecileSDateField(i) = DirectCast(regKey.GetValue("dbDecileSDateField", ""), String)
            dbDecileEDateField(i) = DirectCast(regKey.GetValue("dbDecileEDateField", ""), String)
            dbDecileZoneField(i) = DirectCast(regKey.GetValue("dbDecileZoneField", ""), String)
            dbDecileAmountField(i) = DirectCast(regKey.GetValue("dbDecileAmountField", ""), String)
            dbDecileUCountField(i) = DirectCast(regKey.GetValue("dbDecileUCountField", ""), String)
            dbDecileRateField(i) = DirectCast(regKey.GetValue("dbDecileRateField", ""), String)
            dbDecileTotalRateField(i) = DirectCast(regKey.GetValue("dbDecileTotalRateField", ""), String)
            ' A missing border value comes back as Nothing, which CType turns into 0.
            borderR5(i) = CType(regKey.GetValue("borderR5"), Integer)
            borderR4(i) = CType(regKey.GetValue("borderR4"), Integer)
            borderR3(i) = CType(regKey.GetValue("borderR3"), Integer)
            borderR2(i) = CType(regKey.GetValue("borderR2"), Integer)
            borderR1(i) = CType(regKey.GetValue("borderR1"), Integer)
            borderF5(i) = CType(regKey.GetValue("borderF5"), Integer)
            borderF4(i) = CType(regKey.GetValue("borderF4"), Integer)
            borderF3(i) = CType(regKey.GetValue("borderF3"), Integer)
            borderF2(i) = CType(regKey.GetValue("borderF2"), Integer)
            borderF1(i) = CType(regKey.GetValue("borderF1"), Integer)
            borderM5(i) = CType(regKey.GetValue("borderM5"), Integer)
            borderM4(i) = CType(regKey.GetValue("borderM4"), Integer)
            borderM3(i) = CType(regKey.GetValue("borderM3"), Integer)
            borderM2(i) = CType(regKey.GetValue("borderM2"), Integer)
            borderM1(i) = CType(regKey.GetValue("borderM1"), Integer)
            '-- レジストリキーを閉じる --
            regKey.Close()
            getRankValue(i)
        Next
        ' After Exit For, i is the first missing slot, so RuleCount is the index of the last
        ' loaded rule. With Rule0–Rule2 present the loop stops at 3 and RuleCount is 2, and with
        ' no Rule0 it is -1. If every slot exists, the loop ends with i = ARRAY_MAX + 1 and
        ' RuleCount is ARRAY_MAX.
        RuleCount = i - 1
    End Sub


    ''' <summary>
    ''' Writes one slot's rank table a(k, m, q, i) to RuleN\Rank, one value per cell, with k, m and
    ''' q each running from 1 to 5 (125 values). The value name is the three indices written as
    ''' digits: k = 2, m = 3, q = 4 gives "234". The Short round trip keeps the name unchanged
    ''' because each index is a single digit.
    ''' </summary>
    Public Sub setRankValue(ByRef i As Short)
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String
        Dim SetKey As Short, k As Byte, m As Byte
        Dim q As Byte

        '-- レジストリキー名 --
        regKeyName = conRegKey & "\Rule" & i & "\Rank"

        '-- レジストリにアクセス
        Dim regKey As Microsoft.Win32.RegistryKey
        ' There is no Try, so a failure here reaches setRuleValue and its caller.
        regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

        For k = 1 To 5
            For m = 1 To 5
                For q = 1 To 5
                    SetKey = CShort(k & m & q)
                    regKey.SetValue(CType(SetKey, String), a(k, m, q, i))

                Next

            Next

        Next

        '-- レジストリキーを閉じる --
        regKey.Close()
    End Sub


    ''' <summary>
    ''' Fills a(k, m, q, i) from RuleN\Rank using the same three-digit names as setRankValue. An
    ''' absent Rank key leaves the slot's table untouched, and an absent single value becomes 0
    ''' through CInt of Nothing.
    ''' </summary>
    Public Sub getRankValue(ByRef i As Short)
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String
        Dim SetKey As Short, k As Byte, m As Byte

        Dim q As Byte

        '-- レジストリキー名 --
        regKeyName = conRegKey & "\Rule" & i & "\Rank"

        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName, False)
        If regKey Is Nothing Then Exit Sub

        For k = 1 To 5
            For m = 1 To 5
                For q = 1 To 5
                    SetKey = CShort(k & m & q)
                    a(k, m, q, i) = CInt(regKey.GetValue(CType(SetKey, String)))

                Next

            Next

        Next


        '-- レジストリキーを閉じる --
        regKey.Close()
    End Sub

    ''' <summary>
    ''' Records LastUpdate for slot i in RuleN\Note together with the shared TotalRecordCount and
    ''' TargetRecordCount. A count of zero or less removes its value rather than storing it, so
    ''' getUpdateNote later reads it as 0.
    ''' </summary>
    Public Sub setUpdateNote(ByRef i As Short, ByRef strUpdate As String)
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKey & "\Rule" & i & "\Note"

        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regKeyName)

        regKey.SetValue("LastUpdate", CType(strUpdate, Object))
        If TotalRecordCount > 0 Then
            regKey.SetValue("Total", CType(TotalRecordCount, Object))
        Else
            regKey.DeleteValue("Total", False)
        End If
        If TargetRecordCount > 0 Then
            regKey.SetValue("Target", CType(TargetRecordCount, Object))
        Else
            regKey.DeleteValue("Target", False)
        End If
        '-- レジストリキーを閉じる --
        regKey.Close()

    End Sub

    ''' <summary>
    ''' Loads slot i's note into strLastUpdate, TotalRecordCount and TargetRecordCount. Without a
    ''' Note key nothing is assigned, so the three variables keep their earlier values. A missing
    ''' count reads as "0"; a present one is converted to its string form and parsed with
    ''' Integer.Parse.
    ''' </summary>
    Public Sub getUpdateNote(ByRef i As Short)
        '-- レジストリキーのパス指定変数 --
        Dim regKeyName As String

        '-- レジストリキー名 --
        regKeyName = conRegKey & "\Rule" & i & "\Note"

        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regKeyName, False)
        If regKey Is Nothing Then Exit Sub

        ' DirectCast needs LastUpdate to be a string, which setUpdateNote writes from a String.
        strLastUpdate = DirectCast(regKey.GetValue("LastUpdate", ""), String)
        TotalRecordCount = Integer.Parse(CType(regKey.GetValue("Total", "0"), String))
        TargetRecordCount = Integer.Parse(CType(regKey.GetValue("Target", "0"), String))

        '-- レジストリキーを閉じる --
        regKey.Close()

    End Sub

End Module
