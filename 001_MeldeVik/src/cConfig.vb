''' <summary>
''' Holds display options; both decimal counts are read from Pricing.NumberTable each time an
''' instance is created.
''' </summary>
Public Class cConfig
    Property Decimales As Int32 = Pricing.NumberTable.GetValue(1056)
    Property DecimalesFactor As Int32 = Pricing.NumberTable.GetValue(1060)
    Property VerEnseres As Boolean
    Property VerInactivos As Boolean
    Property OcultarServicios As Boolean
    Property PreciosIncluyeIVA As Boolean
End Class
