' PLACEHOLDER: members other issues write for real (issues 3, 5, 6, 9). Each moves out of here.
Partial Friend Class TopMain
    Private Sub AnalysisProcess()
        Throw New NotImplementedException()
    End Sub
    Private Sub AnalysisResultDisplay()
    End Sub
    Private Sub DelRFMFieldValue(ByVal dtmDate As Date)
        Throw New NotImplementedException()
    End Sub
    Private Sub TopMainAllClear()
    End Sub
    Private Sub AnalysisListView()
        Throw New NotImplementedException()
    End Sub
    Public Function RFMAnalysisCount() As Integer
        Return 0
    End Function
    Public Sub RepeatCustomer()
        Throw New NotImplementedException()
    End Sub
    Public Sub SleepCustomer()
        Throw New NotImplementedException()
    End Sub
End Class
Public Class DialogLicensing
    Inherits Form
End Class
Public Class DialogDelete
    Inherits Form
End Class
Public Class ChartPurchase
    Inherits Form
End Class
