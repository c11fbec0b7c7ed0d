' PLACEHOLDER (issue 6 replaces it): cell selection clear and the list view.
Partial Friend Class TopMain
    Private Sub TopMainAllClear()
    End Sub
    Private Sub AnalysisListView()
        Throw New NotImplementedException()
    End Sub
End Class
