' Stand-in for the run-time of the program's own string hiding, which is missing from the source.
' It decodes nothing: each id answers a stable, opaque token of its own (distinct per id, valid as
' an XML element name and as a registry value name). There is no table of strings.
Imports System.Globalization

Public NotInheritable Class StringDecoder
    Public Shared Function ResolveString(ByVal id As Integer) As String
        Return "s" & id.ToString(CultureInfo.InvariantCulture)
    End Function
End Class
