Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' ライセンス: 登録名と暗証番号に対応するシリアルコードの生成と、試用開始の記録(ライセンスノート)。
''' ライセンスノートは HKCU\Software\Pelvolor の外、アプリケーションデータフォルダの REG_FILE_NAME に
''' 製品ID(APP_ID)ごとに1行で残すので、レジストリを消しても試用開始の記録は残る。
''' </summary>
Module ClassLicense

    '''<summary>
    '''登録名(グループ名または ユーザー名)と暗証番号から 18 桁のシリアルコードを作り SerialCode にセットする
    '''</summary>
    Public Sub Serial_Formation(ByVal strName As String, ByVal strCode As String)
        Dim K As Short
        Dim N As Integer
        Dim strKeyList As String = ""

        ' シリアルコードの文字は CryptList1 の英数字(大文字)
        For K = 1 To Len(CryptList1) \ 2
            ' Only the first half of CryptList1 (Len \ 2 characters) is scanned, and only
            ' characters matching the pattern are kept, so strKeyList is the alphabet of the
            ' serial. If nothing qualifies, the Mod below divides by zero.
            If Mid(CryptList1, K, 1) Like "[0-9A-Z]" Then strKeyList = strKeyList & Mid(CryptList1, K, 1)
        Next K

        ' 製品ID・登録名・暗証番号・登録パスワードの MD5
        Dim bytHash As Byte()
        Using objMD5 As MD5 = MD5.Create()
            ' Tabs separate the four parts, so shifting characters between name and code changes
            ' the hashed text and therefore the serial.
            bytHash = objMD5.ComputeHash(Encoding.UTF8.GetBytes(APP_ID & vbTab & strName & vbTab & strCode & vbTab & REGPASS))
        End Using
        ' BitConverter gives uppercase hex pairs joined by hyphens, and removing the hyphens
        ' leaves 32 hex digits.
        SerialCodeMD5 = BitConverter.ToString(bytHash).Replace("-", "")

        ' ハッシュの各バイトに CryptList2 の桁をずらしとして加え、18 文字(5+5+8)にする
        SerialCode = ""
        For K = 1 To 18
            ' Positions 17 and 18 wrap back to hash bytes 0 and 1, and the Kth CryptList2
            ' character must be a digit for CInt. Byte 200, digit 3 and K 2 give N = 206.
            N = bytHash((K - 1) Mod 16) + CInt(Mid(CryptList2, K, 1)) * K
            ' N Mod Len + 1 always lands in 1 to Len for Mid. With a 36-character alphabet, 206
            ' gives the 27th character.
            SerialCode = SerialCode & Mid(strKeyList, (N Mod Len(strKeyList)) + 1, 1)
        Next K
    End Sub

    '''<summary>
    '''試用開始の記録をこのマシンに残す(試用期限を初めて書き込んだときに呼ばれる)
    '''</summary>
    Public Sub setLicenseNote()
        setLicenseNotePath()
        Try
            Directory.CreateDirectory(strAppDataPath)
            ' Each call appends one line, so CheckLicenseNote counts calls. Any I/O error is
            ' swallowed and nothing is recorded.
            File.AppendAllText(regFileName, APP_ID & vbTab & Now.ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    '''<summary>
    '''このマシンに残っている APP_ID の試用開始の記録の数を返す
    '''</summary>
    Public Function CheckLicenseNote() As Integer
        setLicenseNotePath()
        CheckLicenseNote = 0
        If Not File.Exists(regFileName) Then Exit Function
        For Each strLine As String In File.ReadAllLines(regFileName)
            ' Only the text before the first tab is compared, and a line with no tab is compared
            ' whole.
            If strLine.Split(CChar(vbTab))(0) = APP_ID Then CheckLicenseNote = CheckLicenseNote + 1
        Next
    End Function

    ' ライセンスノートの場所(アプリケーションデータフォルダの REG_FILE_NAME)
    Private Sub setLicenseNotePath()
        strAppDataPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        regFileName = Path.Combine(strAppDataPath, REG_FILE_NAME)
    End Sub

End Module
