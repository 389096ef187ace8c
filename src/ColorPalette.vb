Public NotInheritable Class ColorPalette
    Private colorTable As Hashtable
    Private colors As Color()

    Public Sub New(ByRef colorList As ArrayList)
        colorTable = New Hashtable()
        ' VB sizes arrays by upper bound, so three colours give four slots.
        colors = New Color(colorList.Count) {}
        colorList.CopyTo(colors)
    End Sub
End Class
