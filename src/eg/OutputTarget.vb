Namespace eg
    ''' <summary>
    ''' The kind of a line in the run's log. The run writes Success, Warning and Failure; the log
    ''' list (AddOutputEntry) knows the same kinds as watermark, resize and crop.
    ''' </summary>
    Public Enum OutputTarget
        Success
        Warning
        Failure
        watermark = Success
        resize = Warning
        crop = Failure
    End Enum
End Namespace
