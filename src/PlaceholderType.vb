''' <summary>
''' Has no members and cannot be inherited.
''' </summary>
Public NotInheritable Class PlaceholderType

End Class
