''' <summary>
''' A plain holder for the options of one factor update, with no logic of its own; the code that
''' reads it applies each value.
''' </summary>
Public Class cActFactor

    Property dFactor As Decimal
    Property bDiferenteMarca As Boolean
    Property sMarca As String
    Property bDiferenteRefere As Boolean
    Property sRefere As String
    Property iRedondeo As Int32
    Property bActualizarCostos As Boolean
    Property bActualizarPrecios As Boolean
    Property bActualizarLotes As Boolean
    Property bPrecioIVA As Boolean
    Property bSoloSimpliPOS As Boolean
    Property oInstancia As cInstancias

End Class
