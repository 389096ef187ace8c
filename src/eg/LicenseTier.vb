Namespace eg
    ''' <summary>
    ''' The licence a copy runs under; the order ranks basic below pro below extended. The price
    ''' tiers of UpdateBuyLinkUrl take basic up to 20, pro above 20 up to 30, extended above 30.
    ''' </summary>
    Public Enum LicenseTier
        none = 0
        basic = 10
        Standard = 20
        pro = 30
        extended = 40
        REST = 50
        MAC = 60
        HD = 70
        Flash = 80
    End Enum
End Namespace
