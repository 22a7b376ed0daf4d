' Recomputes item costs and prices from their Ex values and a factor, and turns item lists,
' currency logs and rate lists into new lists or DataTables. actItemExcel rebuilds an item's Ex
' values and then its local values, taking each price from the edited item or the original
' depending on the price flags. ObtenerHistoricoFactor builds one row per day of a month, joins
' stored currency logs onto it and reshapes the result into a DataTable through a JSON round trip.
' The two Lista2TablaProductos overloads project items into flat rows named "Productos"; the first
' adds tax or derives Ex values from local ones.
Imports MeldeVik.DataAccess
Imports Newtonsoft.Json
Imports TalteRex.Extensiones
Imports Pricing

Public Class PriceModifier

    ''' <summary>
    ''' Changes oItem in place and returns that same object. The Ex values are settled first because
    ''' the local values on the following lines are derived from them.
    ''' </summary>
    Public Shared Function actItemExcel(oItem As cItems, oItemOrg As cItems, dFactor As Decimal, oAPrecios As cPrecios) As cItems
        Dim dImpFac As Decimal = 1

        Dim oBItem As New cBuscarItems With {.Codigo = oItem.CodProd, .RowsMult = 100, .Todo = "", .Marca = "", .Refere = ""}
        ' When prices include tax, the Ex prices are divided by the original item's ImpDivisor,
        ' e.g. 116 / 1.16 = 100; otherwise the divisor stays 1 and only rounding applies.
        If Config.PreciosIncluyeIVA Then
            dImpFac = oItemOrg.ImpDivisor
        End If

        oItem.CostAntEx = Decimal.Round(oItem.CostAntEx, Config.Decimales, MidpointRounding.AwayFromZero)
        oItem.CostActEx = Decimal.Round(oItem.CostActEx, Config.Decimales, MidpointRounding.AwayFromZero)
        oItem.CostProEx = Decimal.Round(oItem.CostProEx, Config.Decimales, MidpointRounding.AwayFromZero)
        ' For each price level whose flag in oAPrecios is off, the original item's value is kept
        ' and the edited value is ignored.
        oItem.Precio1Ex = If(oAPrecios.Precio1, Decimal.Round(oItem.Precio1Ex / dImpFac, Config.Decimales, MidpointRounding.AwayFromZero), oItemOrg.Precio1Ex)
        oItem.Precio2Ex = If(oAPrecios.Precio2, Decimal.Round(oItem.Precio2Ex / dImpFac, Config.Decimales, MidpointRounding.AwayFromZero), oItemOrg.Precio2Ex)
        oItem.Precio3Ex = If(oAPrecios.Precio3, Decimal.Round(oItem.Precio3Ex / dImpFac, Config.Decimales, MidpointRounding.AwayFromZero), oItemOrg.Precio3Ex)
        oItem.Precio1UEx = If(oAPrecios.Precio1, Decimal.Round(oItem.Precio1UEx / dImpFac, Config.Decimales, MidpointRounding.AwayFromZero), oItemOrg.Precio1UEx)
        oItem.Precio2UEx = If(oAPrecios.Precio2, Decimal.Round(oItem.Precio2UEx / dImpFac, Config.Decimales, MidpointRounding.AwayFromZero), oItemOrg.Precio2UEx)
        oItem.Precio3UEx = If(oAPrecios.Precio3, Decimal.Round(oItem.Precio3UEx / dImpFac, Config.Decimales, MidpointRounding.AwayFromZero), oItemOrg.Precio3UEx)


        ' Costs are always recomputed and are not rounded after scaling. Prices are recomputed
        ' only when their flag is set, and are rounded to 2 places: Precio1Ex 10.005 with dFactor
        ' 2 gives 20.01.
        oItem.CostAnt = oItem.CostAntEx * dFactor
        oItem.CostAct = oItem.CostActEx * dFactor
        oItem.CostPro = oItem.CostProEx * dFactor
        oItem.Precio1 = If(oAPrecios.Precio1, Decimal.Round(oItem.Precio1Ex * dFactor, 2, MidpointRounding.AwayFromZero), oItemOrg.Precio1)
        oItem.Precio2 = If(oAPrecios.Precio2, Decimal.Round(oItem.Precio2Ex * dFactor, 2, MidpointRounding.AwayFromZero), oItemOrg.Precio2)
        oItem.Precio3 = If(oAPrecios.Precio3, Decimal.Round(oItem.Precio3Ex * dFactor, 2, MidpointRounding.AwayFromZero), oItemOrg.Precio3)
        oItem.PrecioU1 = If(oAPrecios.Precio1, Decimal.Round(oItem.Precio1UEx * dFactor, 2, MidpointRounding.AwayFromZero), oItemOrg.PrecioU1)
        oItem.PrecioU2 = If(oAPrecios.Precio2, Decimal.Round(oItem.Precio2UEx * dFactor, 2, MidpointRounding.AwayFromZero), oItemOrg.PrecioU2)
        oItem.PrecioU3 = If(oAPrecios.Precio3, Decimal.Round(oItem.Precio3UEx * dFactor, 2, MidpointRounding.AwayFromZero), oItemOrg.PrecioU3)

        Return oItem
    End Function

    ''' <summary>
    ''' Returns new objects carrying only DolarToday and Fecha. Rows whose FechaReal is before the
    ''' cutoff are divided by 1000 (5000 becomes 5); rows on or after it are copied unchanged.
    ''' </summary>
    Public Shared Function ModificarDolarToday(lDolar As List(Of cExcelDolarToday)) As List(Of cExcelDolarToday)
        Dim lDolarAux = lDolar.Select(Function(doll) New cExcelDolarToday With {.DolarToday = If(doll.FechaReal >= New DateTime(2016, 6, 1), doll.DolarToday, doll.DolarToday / 1000), .Fecha = doll.Fecha}).ToList()
        Return lDolarAux
    End Function

    Public Shared Function ObtenerHistoricoFactor(dtFecha As DateTime) As DataTable

        ' The month of dtFecha sets the row count: a 30-day month gives 30 rows. The day of
        ' dtFecha only matters for the string passed to getMonedaLog.
        Dim iDiasMes = DateTime.DaysInMonth(dtFecha.Year, dtFecha.Month)


        Dim lMoneda As New List(Of cObnoLiaPrecioMonedaLog)


        For indice = 1 To iDiasMes
            lMoneda.Add(cObnoLiaPrecioMonedaLog.add(1, New DateTime(dtFecha.Year, dtFecha.Month, indice), 0, 0))
        Next
        Dim lLogMoneda As List(Of cObnoLiaPrecioMonedaLog) = DataAccess.getMonedaLog(1, dtFecha.ToString("dd/MM/yyyy"))
        ' Left outer join on Fecha: a day with no matching log gets Compra and Venta of 0, and a
        ' day with several logs gets one row per log. Matching needs exactly equal Fecha values,
        ' time of day included.
        Dim lHistorico As List(Of cObnoLiaPrecioMonedaLog) = (From lj In lMoneda Group Join rj In lLogMoneda On lj.Fecha Equals rj.Fecha Into logsDia = Group From z In logsDia.DefaultIfEmpty() Select New cObnoLiaPrecioMonedaLog With {.Fecha = lj.Fecha, .Compra = If(z Is Nothing, 0, Convert.ToDouble(z.Compra)), .Venta = If(z IsNot Nothing, Convert.ToDouble(z.Venta), 0)}).ToList()

        ' Serializing and deserializing the list gives a DataTable whose columns come from the
        ' serialized properties of cObnoLiaPrecioMonedaLog.
        Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(JsonConvert.SerializeObject(lHistorico))
        dt.TableName = _hoja

        ' Remove throws if no column named MonedaID came out of the serialization.
        dt.Columns.Remove("MonedaID")
        Return dt
    End Function

    ''' <summary>
    ''' Inner join on CodProd: products found in only one list are dropped, and a code repeated in
    ''' either list produces one row per pair.
    ''' </summary>
    Public Shared Function DiferenciaCosto(lCActual As List(Of cItems), lCNuevos As List(Of cItems)) As List(Of cItems)
        Dim dFactorTotal As Decimal = ActiveFactor.Monto
        ' CostActEx receives the new unscaled CostProEx, while CostProEx is that same value times
        ' ActiveFactor.Monto. With cost 10 and factor 3 they are 10 and 30. CostPro keeps the
        ' current local cost for comparison.
        Dim lRet As List(Of cItems) = (From act In lCActual Join nue In lCNuevos On act.CodProd Equals nue.CodProd Select New cItems With {.CodProd = act.CodProd, .Descrip = act.Descrip, .Refere = act.Refere, .Existen = act.Existen, .CostPro = act.CostPro, .CostActEx = nue.CostProEx, .CostProEx = (nue.CostProEx * dFactorTotal), .Comment = ""}).ToList()
        Return lRet
    End Function

    Public Shared Function Lista2TablaProductos(lProds As List(Of cItems), bIncluyeIva As Boolean, iDecimales As Integer, dFactor As Decimal) As DataTable
        Dim dtRet As New DataTable

        ' With tax, each local and Ex price is raised by ImpPorc percent: 100 with ImpPorc 16
        ' becomes 116.00. Local prices are rounded to 2 places and Ex values to iDecimales. Costs
        ' carry no tax; only the Ex costs are rounded.
        If (bIncluyeIva) Then
            Dim filas = lProds.Select(Function(f) New With {.CodProd = f.CodProd, .Descrip = f.Descrip, .Refere = f.Refere, _
                                                     .CostAnt = f.CostAnt, .CostAct = f.CostAct, .CostPro = f.CostPro, _
                                                     .Precio1 = Decimal.Round(f.Precio1 + (f.Precio1 * (f.ImpPorc / 100)), 2, MidpointRounding.AwayFromZero), _
                                                     .Precio2 = Decimal.Round(f.Precio2 + (f.Precio2 * (f.ImpPorc / 100)), 2, MidpointRounding.AwayFromZero), _
                                                     .Precio3 = Decimal.Round(f.Precio3 + (f.Precio3 * (f.ImpPorc / 100)), 2, MidpointRounding.AwayFromZero), _
                                                     .PrecioU1 = Decimal.Round(f.PrecioU1 + (f.PrecioU1 * (f.ImpPorc / 100)), 2, MidpointRounding.AwayFromZero), _
                                                     .PrecioU2 = Decimal.Round(f.PrecioU2 + (f.PrecioU2 * (f.ImpPorc / 100)), 2, MidpointRounding.AwayFromZero), _
                                                     .PrecioU3 = Decimal.Round(f.PrecioU3 + (f.PrecioU3 * (f.ImpPorc / 100)), 2, MidpointRounding.AwayFromZero), _
                                                     .CostAntEx = Decimal.Round(f.CostAntEx, iDecimales, MidpointRounding.AwayFromZero), _
                                                     .CostActEx = Decimal.Round(f.CostActEx, iDecimales, MidpointRounding.AwayFromZero), _
                                                     .CostProEx = Decimal.Round(f.CostProEx, iDecimales, MidpointRounding.AwayFromZero), _
                                                     .Precio1Ex = Decimal.Round(f.Precio1Ex + (f.Precio1Ex * (f.ImpPorc / 100)), iDecimales, MidpointRounding.AwayFromZero), _
                                                     .Precio2Ex = Decimal.Round(f.Precio2Ex + (f.Precio2Ex * (f.ImpPorc / 100)), iDecimales, MidpointRounding.AwayFromZero), _
                                                     .Precio3Ex = Decimal.Round(f.Precio3Ex + (f.Precio3Ex * (f.ImpPorc / 100)), iDecimales, MidpointRounding.AwayFromZero), _
                                                     .Precio1UEx = Decimal.Round(f.Precio1UEx + (f.Precio1UEx * (f.ImpPorc / 100)), iDecimales, MidpointRounding.AwayFromZero), _
                                                     .Precio2UEx = Decimal.Round(f.Precio2UEx + (f.Precio2UEx * (f.ImpPorc / 100)), iDecimales, MidpointRounding.AwayFromZero), _
                                                     .Precio3UEx = Decimal.Round(f.Precio3UEx + (f.Precio3UEx * (f.ImpPorc / 100)), iDecimales, MidpointRounding.AwayFromZero)})
            dtRet = filas.TConvertListToDataTableOrDefault()
        Else

            ' Without tax, local values pass through unchanged. Each Ex value is taken from the
            ' item when dFactor is 1, or else recomputed from its local value: Precio1 250 with
            ' dFactor 2.5 gives Precio1Ex 100. A zero dFactor makes the Decimal division throw
            ' DivideByZeroException.
            Dim filas = lProds.Select(Function(f) New With {.CodProd = f.CodProd, .Descrip = f.Descrip, .Refere = f.Refere, _
                                        .CostAnt = f.CostAnt, .CostAct = f.CostAct, .CostPro = f.CostPro, _
                                        .Precio1 = f.Precio1, _
                                        .Precio2 = f.Precio2, _
                                        .Precio3 = f.Precio3, _
                                        .PrecioU1 = f.PrecioU1, _
                                        .PrecioU2 = f.PrecioU2, _
                                        .PrecioU3 = f.PrecioU3, _
                                        .CostAntEx = Decimal.Round(If(dFactor = 1, f.CostAntEx, f.CostAnt / dFactor), iDecimales, MidpointRounding.AwayFromZero), _
                                        .CostActEx = Decimal.Round(If(dFactor <> 1, f.CostAct / dFactor, f.CostActEx), iDecimales, MidpointRounding.AwayFromZero), _
                                        .CostProEx = Decimal.Round(If(dFactor = 1, f.CostProEx, f.CostPro / dFactor), iDecimales, MidpointRounding.AwayFromZero), _
                                        .Precio1Ex = Decimal.Round(If(dFactor = 1, f.Precio1Ex, f.Precio1 / dFactor), iDecimales, MidpointRounding.AwayFromZero), _
                                        .Precio2Ex = Decimal.Round(If(dFactor = 1, f.Precio2Ex, f.Precio2 / dFactor), iDecimales, MidpointRounding.AwayFromZero), _
                                        .Precio3Ex = Decimal.Round(If(dFactor = 1, f.Precio3Ex, f.Precio3 / dFactor), iDecimales, MidpointRounding.AwayFromZero), _
                                        .Precio1UEx = Decimal.Round(If(dFactor = 1, f.Precio1UEx, f.PrecioU1 / dFactor), iDecimales, MidpointRounding.AwayFromZero), _
                                        .Precio2UEx = Decimal.Round(If(dFactor = 1, f.Precio2UEx, f.PrecioU2 / dFactor), iDecimales, MidpointRounding.AwayFromZero), _
                                        .Precio3UEx = Decimal.Round(If(dFactor = 1, f.Precio3UEx, f.PrecioU3 / dFactor), iDecimales, MidpointRounding.AwayFromZero)})
            dtRet = filas.TConvertListToDataTableOrDefault()
        End If
        ' The name is set after the branch, so the table is called "Productos" whichever way it
        ' was built.
        dtRet.TableName = "Productos"
        Return dtRet
    End Function


    ''' <summary>
    ''' Applies neither tax nor a factor: local values pass through as they are, and Ex values are
    ''' only rounded to iDecimales. Unlike the first overload it also carries FactorItem, Instancia
    ''' and the purchase date.
    ''' </summary>
    Public Shared Function Lista2TablaProductos(lProds As List(Of cItems), iDecimales As Integer) As DataTable
        Dim dtRet As New DataTable

        ' FechaCompra becomes text. In a custom date format the "/" is replaced by the current
        ' culture's date separator, so the output can differ from dd/MM/yyyy with slashes.
        Dim filas = lProds.Select(Function(f) New With {.CodProd = f.CodProd, .Descrip = f.Descrip, .Refere = f.Refere, _
                                                         .CostAnt = f.CostAnt, .CostAct = f.CostAct, .CostPro = f.CostPro, _
                                                         .Precio1 = f.Precio1, _
                                                         .Precio2 = f.Precio2, _
                                                         .Precio3 = f.Precio3, _
                                                         .PrecioU1 = f.PrecioU1, _
                                                         .PrecioU2 = f.PrecioU2, _
                                                         .PrecioU3 = f.PrecioU3, _
                                                         .CostAntEx = Decimal.Round(f.CostAntEx, iDecimales, MidpointRounding.AwayFromZero), _
                                                         .CostActEx = Decimal.Round(f.CostActEx, iDecimales, MidpointRounding.AwayFromZero), _
                                                         .CostProEx = Decimal.Round(f.CostProEx, iDecimales, MidpointRounding.AwayFromZero), _
                                                         .Precio1Ex = Decimal.Round(f.Precio1Ex, iDecimales, MidpointRounding.AwayFromZero), _
                                                         .Precio2Ex = Decimal.Round(f.Precio2Ex, iDecimales, MidpointRounding.AwayFromZero), _
                                                         .Precio3Ex = Decimal.Round(f.Precio3Ex, iDecimales, MidpointRounding.AwayFromZero), _
                                                         .Precio1UEx = Decimal.Round(f.Precio1UEx, iDecimales, MidpointRounding.AwayFromZero), _
                                                         .Precio2UEx = Decimal.Round(f.Precio2UEx, iDecimales, MidpointRounding.AwayFromZero), _
                                                         .Precio3UEx = Decimal.Round(f.Precio3UEx, iDecimales, MidpointRounding.AwayFromZero), .FactorItem = f.FactorItem, .FechaCompra = String.Format("{0:dd/MM/yyyy}", f.FechaCompra), .Instancia = f.Instancia})
        dtRet = filas.TConvertListToDataTableOrDefault()

        dtRet.TableName = "Productos"
        Return dtRet
    End Function
End Class
