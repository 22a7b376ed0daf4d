''' <summary>
''' Holds one item's data as auto-implemented properties with no methods or validation, so any
''' consistency among them is left to the code that fills and reads the object. Decimal properties
''' start at zero, Booleans at False and strings at Nothing except Comment, until assigned.
''' </summary>
Public Class cItems
    Property CodProd As String
    Property Descrip As String
    Property Existen As Decimal
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so reading it before assignment yields "",
    ''' unlike Descrip or Refere.
    ''' </summary>
    Property Comment As String = ""
    Property Refere As String
    Property CostAnt As Decimal
    Property CostAct As Decimal
    Property CostPro As Decimal
    Property Precio1 As Decimal
    Property Precio2 As Decimal
    Property Precio3 As Decimal
    Property Precio1Iva As Decimal
    Property Precio2Iva As Decimal
    Property Precio3Iva As Decimal
    Property PrecioU1 As Decimal
    Property PrecioU2 As Decimal
    Property PrecioU3 As Decimal
    Property PrecioU1Iva As Decimal
    Property PrecioU2Iva As Decimal
    Property PrecioU3Iva As Decimal
    Property CostAntEx As Decimal
    Property CostActEx As Decimal
    Property CostProEx As Decimal
    Property Precio1Ex As Decimal
    Property Precio2Ex As Decimal
    Property Precio3Ex As Decimal
    Property Precio1ExIva As Decimal
    Property Precio2ExIva As Decimal
    Property Precio3ExIva As Decimal
    Property Precio1UEx As Decimal
    Property Precio2UEx As Decimal
    Property Precio3UEx As Decimal
    Property Precio1UExIva As Decimal
    Property Precio2UExIva As Decimal
    Property Precio3UExIva As Decimal

#Region "no DB"
    ''' <summary>
    ''' None of these is computed from the cost or price properties above; whoever sets them keeps
    ''' them in step.
    ''' </summary>
    Property FactorItem As Decimal
    Property DiferenciaCosto As Decimal
    Property ImpPorc As Decimal
    Property ImpDivisor As Decimal
    Property ImpMultiplicador As Decimal
    Property PrecioIVA As Boolean
    Property PrecioIVAGuardar As Boolean
    Property DescripEmpaque As String
    Property Marca As String
    Property Activo As Boolean
    Property EsEmpaque As Boolean
    Property CantEmpaq As Decimal
    Property EsProd As Boolean
    Property DEsLote As Boolean
    Property ErrorDescrip As String
    Property bDif As Boolean
    Property bIgPrec As Boolean

    ''' <summary>
    ''' Keeps the default Date value until assigned; nothing in this class sets it.
    ''' </summary>
    Property FechaCompra As Date
    Property CodInst As String
    Property Instancia As String
#End Region

End Class
