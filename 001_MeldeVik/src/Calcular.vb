''' <summary>
''' Calcula precios teniendo el cuenta el tipo de calculo configurado
''' o el personalizado de cada producto
''' </summary>
Public Class Calcular

    ''' <summary>
    ''' Calcula el precio para un producto teniendo en cuenta el tipo de cambio
    ''' configurado y el tipo de iva
    ''' </summary>
    ''' <param name="dPrecio">Precio original</param>
    ''' <param name="oItem">Producto</param>
    ''' <returns>Nuevo precio</returns>
    Public Shared Function Precio(ByVal dPrecio As Decimal, _
                                        ByVal oItem As cItems) As Decimal

        ' Each product sets its own divisor and multiplier. A zero divisor makes the division
        ' below throw DivideByZeroException.
        Dim dDivisor As Decimal = oItem.ImpDivisor
        Dim dMultiplicador As Decimal = oItem.ImpMultiplicador
        Dim iRedondeo As Integer = Pricing.AppResources.Config.Decimales

        If Pricing.AppResources.Config.PreciosIncluyeIVA Then
            ' Rounding to the configured decimals happens before the multiplier is applied.
            Dim dPrecioConvert As Decimal = Math.Round(dPrecio / dDivisor, iRedondeo, CType(Pricing.NumberTable.GetValue(2504), MidpointRounding))
            ' Adds the multiplier share on top: divisor 1, multiplier 0.21 and price 100 give 121,
            ' which is then scaled by the active rate.
            Return Math.Round(((dPrecioConvert * dMultiplicador) + dPrecioConvert) * Pricing.AppState.ActiveFactor.Monto, Pricing.NumberTable.GetValue(2508), CType(Pricing.NumberTable.GetValue(2512), MidpointRounding))
        Else
            ' The divisor, multiplier and rounding are all skipped here, so the result stays
            ' unrounded.
            Return dPrecio * Pricing.AppState.ActiveFactor.Monto
        End If


    End Function


End Class
