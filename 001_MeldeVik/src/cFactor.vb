''' <summary>
''' Wraps one decimal amount as its only property.
''' </summary>
Public Class cFactor
    Property Monto As Decimal

End Class
