' Stand-in for the vision library's licence check: no licence can be had here, so it refuses
' every key.
Public Class CFviLicence
    Public Shared Function Check(ByVal key As String) As Boolean
        Return False
    End Function
End Class
