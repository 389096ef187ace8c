''' <summary>
''' Online and share licence key checks. The key rules are not in the source, so every key is
''' refused.
''' </summary>
Public NotInheritable Class PlaceholderType

    Public Shared Function IsValidKey(ByVal key As String) As Boolean
        Return False
    End Function

    Public Shared Function IsShareLicense(ByVal key As String) As Boolean
        Return False
    End Function
End Class
