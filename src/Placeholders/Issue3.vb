' PLACEHOLDER (issue 3 replaces it): licence serial and the trial note.
Module ClassLicense
    Public Sub Serial_Formation(ByVal strName As String, ByVal strCode As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub setLicenseNote()
    End Sub
    Public Function CheckLicenseNote() As Integer
        Return 0
    End Function
End Module
' PLACEHOLDER (issue 3 replaces it)
Public Class DialogLicensing
    Inherits Form
    Protected Overrides Sub OnShown(e As EventArgs)
        Close()
    End Sub
End Class
