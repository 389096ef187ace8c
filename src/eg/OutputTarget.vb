Namespace eg
    ''' <summary>
    ''' The kind of a line in the run's log, which sets the icon and colour it is drawn with.
    ''' </summary>
    Public Enum OutputTarget
        Success
        Warning
        Failure
        watermark
        resize
        crop
    End Enum
End Namespace
