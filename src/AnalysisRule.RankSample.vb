' Gives every three-digit code with digits 1 to 5 a rank from 1 to 5 by matching it against fixed
' lists, coloring the button with that index and storing the rank in a under the current
' ArrangeNumber.
Partial Class AnalysisRule
    Inherits System.Windows.Forms.Form

    Private Sub setRankSample()
        'เซ็ทสีของอันดับ
        Dim i As Byte, j As Byte, k As Byte
        ' n picks which slice of a gets the ranks, so a different ArrangeNumber fills a separate
        ' slice.
        Dim n As Short = ArrangeNumber
        For i = 1 To 5
            For j = 1 To 5
                For k = 1 To 5
                    ' Digits join in loop order, so i=3, j=5, k=4 gives "354", which CShort turns
                    ' into button index 354.
                    Dim code As String = CStr(i) & CStr(j) & CStr(k)
                    Select Case code
                        ' Rank 1 is red; ranks 2 to 5 follow as orange, yellow, green-yellow and
                        ' light sky blue.
                        Case "555", "545", "535", "554", "544", "455", "445", "355"
                            bt(CShort(code)).BackColor = Color.Red
                            a(i, j, k, n) = 1

                        Case "525", "515", "534", "524", "553", "543", "435", "425", "454", "444", "434", "453", _
                             "345", "335", "354", "255", "245"
                            bt(CShort(code)).BackColor = Color.Orange
                            a(i, j, k, n) = 2

                        Case "514", "533", "523", "513", "552", "542", "532", "551", "541", "531", "415", "424", "414", "443", "433", "423", "413", _
                             "452", "442", "432", "422", "451", "441", "431"
                            bt(CShort(code)).BackColor = Color.Yellow
                            a(i, j, k, n) = 3

                        ' This second rank 3 list uses the same color and value as the one above.
                        ' A code that matches no case leaves its button and its entry in a
                        ' unchanged.
                        Case "325", "315", "344", "334", "324", "353", "343", "333", "323", "352", "342", _
                             "235", "225", "215", "254", "244", "234", "224", "214", "253", "243", "233", _
                             "155", "145", "135", "154", "144"
                            bt(CShort(code)).BackColor = Color.Yellow
                            a(i, j, k, n) = 3

                        Case "522", "512", "521", "511", "412", "421", "314", "313", "332", "322", _
                             "312", "351", "341", "331", _
                             "223", "213", "252", "242", "232", "222", "251", "241", "125", "115", "134", "124", "114", "153", "143", "133", "123", "152", "142", "132"
                            bt(CShort(code)).BackColor = Color.GreenYellow
                            a(i, j, k, n) = 4

                        Case "411", "321", "311", _
                             "212", "231", "221", "211", "113", "122", "112", "151", "141", "131", "121", "111"
                            bt(CShort(code)).BackColor = Color.LightSkyBlue
                            a(i, j, k, n) = 5
                    End Select

                Next
            Next
        Next
    End Sub

End Class
