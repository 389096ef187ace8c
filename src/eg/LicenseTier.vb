Namespace eg
    ''' <summary>
    ''' The licence a copy runs under; the order ranks basic below pro below extended.
    ''' </summary>
    Public Enum LicenseTier
        none
        basic
        Standard
        pro
        extended
        REST
        MAC
        HD
        Flash
    End Enum
End Namespace
