Imports System.Windows.Forms
Imports System.Data.OleDb

Module Module5

    ''' <summary>
    ''' Turns each character of Target into the hex digits of its character code and joins them.
    ''' Each digit is then replaced by the OrgString character found by moving forward from it by
    ''' the GList digit at the same position. The result goes to CryptPasswd or CryptCode according
    ''' to CryptFlag, and no return value is set.
    ''' </summary>
    Public Function Encrypt(ByRef Target As String) As Int16
        Dim CWork As String
        Dim K As Int16
        Dim H As Int16
        Dim N As Int16
        Dim StringH As String
        Dim StringN As String
        Dim EnCode As String
        Dim C1 As String
        Dim C2 As String
        Dim C3 As String
        Dim Mcode As String
        Dim GList As String = "867435987478136078641353548793636587412025689723579642583126987542356983549257365984258748856328"
        Dim OrgString As String = "0123456789!#$%&*\/?ABCDEFLMNQRSTUVW0123456789!#$%&*\/?ABCDEFLMNQRSTUVW"
        Dim l As Int16
        l = Len(Target)

        CWork = ""
        For K = 1 To l
            C1 = Mid(Target, K, 1)
            C2 = Asc(C1)
            ' Hex adds no leading zero, so a character gives exactly two digits only for codes 16
            ' to 255; for example, "A" gives 65 and then "41".
            C3 = Hex(C2)
            CWork = CWork + C3
        Next K
        H = Len(CWork)
        EnCode = ""
        For K = 1 To H
            StringH = Mid(CWork, K, 1)
            N = InStr(OrgString, StringH)
            StringN = Mid(GList, K, 1)
            Mcode = Mid(OrgString, N + StringN, 1)
            EnCode = EnCode + Mcode
        Next K
        Select Case CryptFlag
            Case "Pass"
                CryptPasswd = EnCode
            Case "Code"
                CryptCode = EnCode
        End Select
        ' CryptFlag is cleared after every call, so the caller must set it again before each
        ' Encrypt or Decrypt.
        CryptFlag = ""
    End Function

    ''' <summary>
    ''' Reverses Encrypt: each character moves back by the same GList digit to restore the hex
    ''' string. That string is read two digits at a time into characters and stored in OrgPasswd or
    ''' OrgCode according to CryptFlag.
    ''' </summary>
    Public Function Decrypt(ByRef Crypt2 As String) As Int16
        Dim K As Int16
        Dim H As String
        Dim CWork As String
        Dim N As Int16
        Dim NN As Int16
        Dim Ncode As String
        Dim StringK As String
        Dim StringN As String
        Dim C1 As String
        Dim C2 As String
        Dim C3 As String
        Dim Ord As String
        Dim Acode As String = ""
        Dim GList As String = "867435987478136078641353548793636587412025689723579642583126987542356983549257365984258748856328"
        Dim OrgString As String = "0123456789!#$%&*\/?ABCDEFLMNQRSTUVW0123456789!#$%&*\/?ABCDEFLMNQRSTUVW"

        CWork = ""
        N = Len(Crypt2)
        For K = 1 To N
            StringK = Mid(Crypt2, K, 1)
            NN = InStr(OrgString, StringK)
            StringN = Mid(GList, K, 1)
            Ncode = Mid(OrgString, NN - StringN, 1)
            CWork = CWork & Ncode
        Next K
        N = Len(CWork)
        For K = 1 To N Step 2
            C1 = Mid(CWork, K, 2)
            ' The high digit is used as a number directly, so each pair must start with 0 to 9,
            ' while the low digit may also be A to F.
            C2 = Microsoft.VisualBasic.Left(C1, 1)
            C3 = Microsoft.VisualBasic.Right(C1, 1)
            Select Case C3
                Case "A"
                    H = 10
                Case "B"
                    H = 11
                Case "C"
                    H = 12
                Case "D"
                    H = 13
                Case "E"
                    H = 14
                Case "F"
                    H = 15
                Case Else
                    H = C3
            End Select
            Ord = C2 * 16 + H
            C1 = Chr(Ord)
            Acode = Acode + C1
        Next K

        Select Case CryptFlag
            Case "Pass"
                OrgPasswd = Acode
            Case "Code"
                OrgCode = Acode
        End Select
        CryptFlag = ""
    End Function
End Module
