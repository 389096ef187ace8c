Public NotInheritable Class ColorPalette
    Private colorTable As Hashtable
    Private colors As Color()

    Public Sub New(ByRef colorList As ArrayList)
        colorTable = New Hashtable()
        ' VB sizes arrays by upper bound, so the bound is one less than the count.
        colors = New Color(colorList.Count - 1) {}
        colorList.CopyTo(colors)
    End Sub
End Class
