''' <summary>
''' Carries three independent Boolean flags, each False until set, with no behavior.
''' </summary>
Public Class cPrecios
    Property Precio1 As Boolean
    Property Precio2 As Boolean
    Property Precio3 As Boolean

End Class
