''' <summary>
''' Bundles the criteria for an item search, with no logic of its own, so one object can be passed
''' along as the full query.
''' </summary>
Public Class cBuscarItems

    Property Tipo As Int32
    Property MesesSinMovimientos As Int32
    Property VendidosUltimosMeses As Int32
    Property CompradosUltimosMeses As Int32
    Property NoCompradosUltimosMeses As Int32
    Property SinInformacionDiv As Boolean
    Property Existencia As Boolean

    Property Inst As cInstancias
    Property Marca As String
    Property Refere As String
    Property RowsMult As Int16
    Property OrdenCodigo As Boolean
    Property Todo As String
    Property Codigo As String = ""
    Property CodUbic As String = ""
    Property TipoTran As String = ""
    Property CodProv As String = ""
    Property NumeroD As String = ""
    Property CodBar As String = ""
    Property Excel As Boolean
    Property IncluyeIVA As Boolean

    Property Factor As Decimal
End Class
