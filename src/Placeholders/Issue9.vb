' PLACEHOLDER (issue 9 replaces it): data utilisation members.
Partial Friend Class TopMain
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
Public Class ChartPurchase
    Inherits Form
End Class
