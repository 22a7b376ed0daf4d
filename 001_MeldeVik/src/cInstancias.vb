''' <summary>
''' Plain data holder with seventeen auto-implemented read-write properties (Int16, Integer, Decimal
''' and String), with no logic or validation; unset numbers stay zero and strings stay Nothing.
''' </summary>
Public Class cInstancias
    Property TIPOINS As Int16
    Property CODINST As Integer
    Property OriginalDescription As String
    Property DESCRIP As String
    Property INSPADRE As Integer
    Property Descto As Decimal
    Property DEsComp As Int16
    Property DEsSeri As Int16
    Property DEsLote As Int16
    Property DEsComi As Int16
    Property DEsCorrel As Int16
    Property DigitosC As Int16
    Property Nivel As Integer
    Property DEsTabla As Int16
    Property HLEVEL As Integer
    Property ORDERBYFIELD As String
    Property DescripAll As String
End Class
