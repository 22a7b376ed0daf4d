' Holds plain data types for the program: a fixed list of transaction-type items, permission
' flags, currency rate records and a rounding option. The types carry no shared state; each is
' filled by callers, and only cObnoLiaPrecioMonedaLog and the transaction list build their own
' contents.
Imports TalteRex

Public Class TransactionTypes
    ''' <summary>
    ''' Builds a new list on each call with three items, each pairing an N constant with its
    ''' matching _n constant, in the order shown.
    ''' </summary>
    Public Shared Function getTiposTransacciones() As List(Of cItemGenerico)
        Return New List(Of cItemGenerico) From {
            cItemGenerico.add(N.TR_ENTRADA_VAL_NETO, N.TR_ENTRADA_VAL_NETO_n),
            cItemGenerico.add(N.TR_ENTRADA_VAL_NETO_NO_PROV_FAC, N.TR_ENTRADA_VAL_NETO_NO_PROV_FAC_n),
            cItemGenerico.add(N.TR_ENTRADA_SIN_VAL, N.TR_ENTRADA_SIN_VAL_n)
        }
    End Function
End Class

''' <summary>
''' Each flag is a Boolean that defaults to False until a caller sets it.
''' </summary>
Public Class cPermisos
    Public Property Save As Boolean
    Public Property AccMaestroProducto As Boolean
    Public Property AccOcultarCostos As Boolean
    Public Property AccNoModificarMaestroItem As Boolean
    Public Property AccActFactorCompras As Boolean
    Public Property AccActualizacionMasiva As Boolean
    Public Property AccActualizacionFactor As Boolean
    Public Property AccResturarPrecios As Boolean
    Public Property AccResturarPreciosCompras As Boolean
    Public Property AccActualizarCostos As Boolean
    Public Property AccActualizarLotes As Boolean
    Public Property AccHistoricoFactor As Boolean
End Class

Public Class cDolar

    Public Property Tipo() As String

    Public Property Valor() As Decimal

    Public Sub New()
    End Sub
End Class

Public Class cDOLARTODAY
    Public Property USD As cUSD

End Class

Public Class cObnoLiaPrecioMonedaLog
    Public Property Fecha As Date
    Public Property Compra As Decimal
    Public Property Venta As Decimal
    Public Property Comment As String
    Public Property MonedaID As Integer
    ''' <summary>
    ''' Comment is set empty here as in the constructor, so it is not Nothing unless a caller
    ''' assigns it.
    ''' </summary>
    Public Shared Function add(ByVal iMonedaID As Integer, ByVal dtFecha As Date, ByVal dCompra As Decimal, dVenta As Decimal) As cObnoLiaPrecioMonedaLog
        Return New cObnoLiaPrecioMonedaLog With {.MonedaID = iMonedaID, .Fecha = dtFecha, .Compra = dCompra, .Venta = dVenta, .Comment = ""}
    End Function

    Public Sub New()
        Comment = ""
    End Sub


End Class

''' <summary>
''' Every rate is a Decimal that stays 0 when not set.
''' </summary>
Public Class cUSD
    Public Property transferencia As Decimal
    Public Property transfer_cucuta As Decimal
    Public Property efectivo As Decimal
    Public Property efectivo_real As Decimal
    Public Property efectivo_cucuta As Decimal
    Public Property promedio As Decimal
    Public Property promedio_real As Decimal
    Public Property cencoex As Decimal
    Public Property sicad1 As Decimal
    Public Property sicad2 As Decimal
    Public Property bitcoin_ref As Decimal
    Public Property localbitcoin_ref As Decimal
    Public Property dolartoday As Decimal
End Class

''' <summary>
''' Pairs an integer rounding value with its description.
''' </summary>
Public Class cRedondeo
    Public Property iRedondeo As Integer
    Public Property Descrip As String
End Class
