' Drives item lookup and price conversion on the item master form. Keys pressed in the product box
' or grid set a row multiplier and barcode mode. SearchItems turns these and the current code
' ordering into a query, and its results replace the grid's data and clear the detail item.
' Leaving a cost or price field converts its local value into the matching Ex field through the
' current factor. Typing E or P in a price field turns the typed number into a margin over the
' applicable cost.
Imports TalteRex
Imports Pricing

Partial Public Class FrmMaestroItems
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    ''' <summary>
    ''' Period starts a fresh search at 25, and the minus keys adjust the stored multiplier and
    ''' search again. Both need text in the product box, and each handled key is suppressed so it
    ''' never reaches the text.
    ''' </summary>
    Private Sub ProductKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txProducto.KeyDown, dgProductos.KeyDown
        If e.KeyCode = Keys.OemPeriod And txProducto.Text.Length > 0 Then
            e.SuppressKeyPress = True
            e.Handled = True
            _rowsMult = 25
            SearchItems(_rowsMult, txProducto.Text)
        Else
            If e.KeyCode = Keys.F2 Then
                e.SuppressKeyPress = True
                e.Handled = True
                ToggleBarcodeSearch()
            Else
                If (e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus) And txProducto.Text.Length > 0 Then
                    e.SuppressKeyPress = True
                    e.Handled = True
                    Select Case e.KeyCode
                        Case Keys.Subtract
                            ' Numpad minus raises the multiplier only when the previous search
                            ' returned no rows, so 25 becomes 26. When there were rows, it repeats
                            ' the same search.
                            If _items.Count < 1 Then _rowsMult += 1
                        Case Keys.OemMinus
                            ' The other minus key lowers the multiplier with a floor of 1, so from
                            ' 1 it stays at 1.
                            _rowsMult -= 1
                            If _rowsMult <= 0 Then _rowsMult = 1
                    End Select
                    SearchItems(_rowsMult, txProducto.Text)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In barcode mode the typed text goes only to CodBar. Marca, Refere and Codigo are always
    ''' blank here.
    ''' </summary>
    Private Sub SearchItems(RowsMult As Short, Todo As String)
        Dim search = New cBuscarItems With {.RowsMult = RowsMult, .Todo = Todo, .OrdenCodigo = _ordenCodigo,
            .Marca = "", .Refere = "", .Codigo = ""}

        If _barcodeSearch Then
            search.Todo = ""
            search.CodBar = Todo
        End If

        ' The detail is cleared and updating is disabled before the new rows load. The grid goes
        ' back to its first row first: under Mono it fails when its current row is past the new rows.
        _itemsBindingSource.Position = 0
        _itemBindingSource.DataSource = New cItems
        btActualizarPrecios.Enabled = False

        ' The new list is kept in _items so that the key handler can test its count.
        _items = DataAccess.getItems(search)
        _itemsBindingSource.DataSource = _items

    End Sub

    Private Sub RecalculateExCosts(sender As Object, e As System.EventArgs) _
         Handles diPrecio1.Leave, diPrecio2.Leave, diPrecio3.Leave, diPrecioU1.Leave, diPrecioU2.Leave, diPrecioU3.Leave,
    diCostPro.Leave, diCostAct.Leave, diCostAnt.Leave
        Dim item As cItems = _itemBindingSource.DataSource
        Dim Divisor = If(AppResources.Config.PreciosIncluyeIVA, item.ImpDivisor, 1D)
        Dim Multiplicador = If(AppResources.Config.PreciosIncluyeIVA, item.ImpMultiplicador, 1D)
        Dim Decimales = AppResources.Config.Decimales

        ' Conversion divides by the factor, so it runs only when the factor is positive. Otherwise
        ' the Ex values stay as they were, but the field is still written back below. For example,
        ' with 2 decimals and a factor of 3, a cost of 100 gives 33.33, and midpoints round away
        ' from zero.
        If _currentFactor.Monto > 0 Then
            ' The name of the control that lost focus picks which Ex field receives the converted
            ' value.
            Select Case CType(sender, DevComponents.Editors.DoubleInput).Name
                Case diCostAnt.Name
                    item.CostAntEx = Decimal.Round(CDec(diCostAnt.Value / _currentFactor.Monto), Decimales, MidpointRounding.AwayFromZero)
                Case diCostPro.Name
                    item.CostProEx = Decimal.Round(CDec(diCostPro.Value / _currentFactor.Monto), Decimales, MidpointRounding.AwayFromZero)
                Case diCostAct.Name
                    item.CostActEx = Decimal.Round(CDec(diCostAct.Value / _currentFactor.Monto), Decimales, MidpointRounding.AwayFromZero)
                Case diPrecio1.Name
                    item.Precio1Ex = Decimal.Round(CDec(diPrecio1.Value / _currentFactor.Monto), Decimales, MidpointRounding.AwayFromZero)
                Case diPrecio2.Name
                    item.Precio2Ex = Decimal.Round(CDec(diPrecio2.Value / _currentFactor.Monto), Decimales, MidpointRounding.AwayFromZero)
                Case diPrecio3.Name
                    item.Precio3Ex = Decimal.Round(CDec(diPrecio3.Value / _currentFactor.Monto), Decimales, MidpointRounding.AwayFromZero)
                Case diPrecioU1.Name
                    item.Precio1UEx = Decimal.Round(CDec(diPrecioU1.Value / _currentFactor.Monto), Decimales, MidpointRounding.AwayFromZero)
                Case diPrecioU2.Name
                    item.Precio2UEx = Decimal.Round(CDec(diPrecioU2.Value / _currentFactor.Monto), Decimales, MidpointRounding.AwayFromZero)
                Case diPrecioU3.Name
                    item.Precio3UEx = Decimal.Round(CDec(diPrecioU3.Value / _currentFactor.Monto), Decimales, MidpointRounding.AwayFromZero)
            End Select
            ' This flag is raised only when a conversion ran, whichever field it came from.
            item.PrecioIVAGuardar = True
        End If
        ' The field's own value is written first, then every bound control shows the converted values
        ' (reassigning the same item to DataSource changes nothing).
        CType(sender, Control).DataBindings("Value").WriteValue()
        _itemBindingSource.ResetBindings(False)
    End Sub

    Private Sub PriceInputKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) _
                                            Handles diPrecio1.KeyPress, diPrecioU1.KeyPress,
                                            diPrecio2.KeyPress, diPrecioU2.KeyPress,
                                            diPrecio3.KeyPress, diPrecioU3.KeyPress,
                                            diPrecio1Ex.KeyPress, diPrecio2Ex.KeyPress, diPrecio3Ex.KeyPress,
                                            diPrecio1UEx.KeyPress, diPrecio2UEx.KeyPress, diPrecio3UEx.KeyPress
        ' E or P, in either case, turns the typed value into a margin. Nothing happens unless
        ' diCostPro is positive, even for the Ex fields, which take their cost from diCostProEx.
        If (UCase(e.KeyChar) = "E" Or UCase(e.KeyChar) = "P") And diCostPro.Value > 0 Then
            Dim item = CType(_itemBindingSource.DataSource, cItems)
            Dim input = CType(sender, DevComponents.Editors.DoubleInput)
            Dim costo = 0D
            Dim margen As Decimal

            Select Case input.Name
                Case diPrecio1.Name, diPrecio2.Name, diPrecio3.Name
                    costo = diCostPro.Value
                Case diPrecioU1.Name, diPrecioU2.Name, diPrecioU3.Name
                    costo = diCostPro.Value
                    ' Unit prices of a packaged item use the cost per unit: a cost of 120 for a
                    ' pack of 12 gives 10, and a margin of 20 then yields 12.5.
                    If item.EsEmpaque And item.CantEmpaq > 0 Then costo = diCostPro.Value / item.CantEmpaq
                Case diPrecio1Ex.Name, diPrecio2Ex.Name, diPrecio3Ex.Name
                    costo = diCostProEx.Value
                Case diPrecio1UEx.Name, diPrecio2UEx.Name, diPrecio3UEx.Name
                    costo = diCostProEx.Value
                    If item.EsEmpaque And item.CantEmpaq > 0 Then costo = diCostProEx.Value / item.CantEmpaq
            End Select

            margen = input.Value

            ' Margin is taken on the selling price, so price = cost / (1 - margin/100); for
            ' example, a cost of 80 at 20 becomes 100. The margin must stay below 100: a
            ' margin of 100 or more leaves the typed value as it is.
            If margen < 100 Then input.Value = costo / (1 - margen / 100)
        End If
    End Sub

End Class
