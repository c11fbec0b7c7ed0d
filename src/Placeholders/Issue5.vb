' PLACEHOLDER (issue 5 replaces it): the RFM analysis members.
Partial Friend Class TopMain
    Private Sub AnalysisProcess()
        Throw New NotImplementedException()
    End Sub
    Private Sub AnalysisResultDisplay()
    End Sub
    Private Sub DelRFMFieldValue(ByVal dtmDate As Date)
        Throw New NotImplementedException()
    End Sub
End Class
Public Class DialogDelete
    Inherits Form
End Class
