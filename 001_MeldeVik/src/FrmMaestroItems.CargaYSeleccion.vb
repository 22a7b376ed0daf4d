' Loads the item catalogue into the product grid and shows the selected item's codes, costs and
' prices in detail controls. Two binding sources are shared between the handlers:
' _itemsBindingSource feeds the grid, while _itemBindingSource holds only the selected item and
' feeds every detail control. FormLoaded wires the detail controls to _itemBindingSource once.
' UpdateSelectedItemPrices then swaps in the selected row's item, so the controls refresh without
' being rebound. When prices are configured to include tax, selection also adds tax to the item's
' prices before they are shown.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar.Metro
Imports Pricing

Partial Public Class FrmMaestroItems
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    Private WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Private WithEvents lbIncluyeImpuestos As DevComponents.DotNetBar.LabelX
    Private WithEvents lbFactorItem As DevComponents.DotNetBar.LabelX

    Private Sub FormLoaded(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The grid's list is whatever the data layer returns for the current _itemSearch filter,
        ' and it is kept in _items for later use.
        _items = DataAccess.getItems(_itemSearch)
        _itemsBindingSource.DataSource = _items
        GridFormatter.gridItems(dgProductos, _itemsBindingSource)
        ' All three cost inputs get the same field navigation mode so they behave alike when
        ' editing.
        diCostAnt.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Normal
        diCostPro.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Normal
        diCostAct.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Normal

        Try
            ' The bindings are added only when none exist yet. Adding a second binding for the
            ' same control property throws, which matters if Load runs again on the same form
            ' instance.
            If lbCodprod.DataBindings.Count = 0 Then

                ' The global factor label binds to AppState.Bindings rather than to the selected
                ' item, so it does not change when the grid selection moves.
                Dim factorBinding = lbFactor.DataBindings.Add("Text", AppState.Bindings, "Monto")
                factorBinding.FormattingEnabled = False
                factorBinding.FormatString = AppState.FactorFormat
                Dim factorItemBinding = lbFactorItem.DataBindings.Add("Text", _itemBindingSource, "FactorItem")
                factorItemBinding.FormattingEnabled = False
                factorItemBinding.FormatString = AppState.FactorFormat

                lbCodprod.DataBindings.Add("Text", _itemBindingSource, "CodProd")
                lbDescrip.DataBindings.Add("Text", _itemBindingSource, "Descrip")
                lbRefere.DataBindings.Add("Text", _itemBindingSource, "Refere")
                diCostAnt.DataBindings.Add("Value", _itemBindingSource, "CostAnt")
                diCostAct.DataBindings.Add("Value", _itemBindingSource, "CostAct")
                diCostPro.DataBindings.Add("Value", _itemBindingSource, "CostPro")

                diCostAnt.DataBindings.Add("Tag", _itemBindingSource, "CostAnt")
                diCostPro.DataBindings.Add("Tag", _itemBindingSource, "CostAnt")
                diPrecio1.DataBindings.Add("Value", _itemBindingSource, "Precio1")
                diPrecio2.DataBindings.Add("Value", _itemBindingSource, "Precio2")
                diPrecio3.DataBindings.Add("Value", _itemBindingSource, "Precio3")
                lbDescripEmpaque.DataBindings.Add("Text", _itemBindingSource, "DescripEmpaque")
                diPrecioU1.DataBindings.Add("Value", _itemBindingSource, "PrecioU1")
                diPrecioU2.DataBindings.Add("Value", _itemBindingSource, "PrecioU2")
                diPrecioU3.DataBindings.Add("Value", _itemBindingSource, "PrecioU3")

                ' The packaging description and the unit-price fields take their Visible state
                ' from EsEmpaque, so they appear only for items where that flag is true.
                lbDescripEmpaque.DataBindings.Add("Visible", _itemBindingSource, "EsEmpaque")
                diPrecioU1.DataBindings.Add("Visible", _itemBindingSource, "EsEmpaque")
                diPrecioU2.DataBindings.Add("Visible", _itemBindingSource, "EsEmpaque")
                diPrecioU3.DataBindings.Add("Visible", _itemBindingSource, "EsEmpaque")
                diCostAntEx.DataBindings.Add("Value", _itemBindingSource, "CostAntEx")
                diCostActEx.DataBindings.Add("Value", _itemBindingSource, "CostActEx")
                diCostProEx.DataBindings.Add("Value", _itemBindingSource, "CostProEx")

                diCostAntEx.DataBindings.Add("Tag", _itemBindingSource, "CostAnt")
                diCostProEx.DataBindings.Add("Tag", _itemBindingSource, "CostAnt")

                diPrecio1Ex.DataBindings.Add("Value", _itemBindingSource, "Precio1Ex")
                diPrecio2Ex.DataBindings.Add("Value", _itemBindingSource, "Precio2Ex")
                diPrecio3Ex.DataBindings.Add("Value", _itemBindingSource, "Precio3Ex")

                diPrecio1UEx.DataBindings.Add("Value", _itemBindingSource, "Precio1UEx")
                diPrecio2UEx.DataBindings.Add("Value", _itemBindingSource, "Precio2UEx")
                diPrecio3UEx.DataBindings.Add("Value", _itemBindingSource, "Precio3UEx")

                diPrecio1UEx.DataBindings.Add("Visible", _itemBindingSource, "EsEmpaque")
                diPrecio2UEx.DataBindings.Add("Visible", _itemBindingSource, "EsEmpaque")
                diPrecio3UEx.DataBindings.Add("Visible", _itemBindingSource, "EsEmpaque")

                ckActivo.DataBindings.Add("Checked", _itemBindingSource, "Activo")
            End If
        Catch ex As Exception
            ' Any binding error, such as a missing property name, is shown as a 4-second toast and
            ' the rest of the load still runs.
            DevComponents.DotNetBar.ToastNotification.Show(Me, ex.Message, 4000)
        End Try

        lbIncluyeImpuestos.Visible = AppResources.Config.PreciosIncluyeIVA
        ' The price-update button is shown only when the license reports a positive number of
        ' days.
        If AppResources.LicenseResponse.DiasLicencia > 0 Then btActualizarPrecios.Visible = True
        ' Cost visibility and display format are applied after the bindings exist, so they act on
        ' controls that are already bound.
        ApplyCostVisibility()
        ApplyDisplayFormat()
    End Sub

    Private Sub UpdateSelectedItemPrices(sender As Object, e As EventArgs) Handles dgProductos.SelectionChanged
        ' Nothing happens when the grid has no selected cells.
        If dgProductos.SelectedCells.Count > 0 Then
            Try
                Dim decimales = AppResources.Config.Decimales
                Dim item As cItems
                item = CType((dgProductos.SelectedRows(0).DataBoundItem), cItems)

                ' Tax is added only when prices are configured to include it, the item has a
                ' positive tax percentage, and PrecioIVA is still false. Setting PrecioIVA to true
                ' at the end stops the tax from being added twice to the same item.
                If AppResources.Config.PreciosIncluyeIVA And item.ImpPorc > 0 And item.PrecioIVA = False Then
                    Dim _impuesto = item.ImpMultiplicador
                    With item
                        ' Each price becomes price plus price times ImpMultiplicador. For example,
                        ' with 10.00 and a multiplier of 0.16, the price becomes 11.60. The base
                        ' prices round to 2 places, with halves rounded away from zero.
                        .Precio1 = Math.Round((item.Precio1 + (item.Precio1 * _impuesto)), 2, MidpointRounding.AwayFromZero)
                        .Precio2 = Math.Round((item.Precio2 + (item.Precio2 * _impuesto)), 2, MidpointRounding.AwayFromZero)
                        .Precio3 = Math.Round((item.Precio3 + (item.Precio3 * _impuesto)), 2, MidpointRounding.AwayFromZero)
                        .PrecioU1 = Math.Round((item.PrecioU1 + (item.PrecioU1 * _impuesto)), 2, MidpointRounding.AwayFromZero)
                        .PrecioU2 = Math.Round((item.PrecioU2 + (item.PrecioU2 * _impuesto)), 2, MidpointRounding.AwayFromZero)
                        .PrecioU3 = Math.Round((item.PrecioU3 + (item.PrecioU3 * _impuesto)), 2, MidpointRounding.AwayFromZero)

                        ' The Ex prices round to the configured number of decimals instead of a
                        ' fixed 2.
                        .Precio1Ex = Math.Round((item.Precio1Ex + (item.Precio1Ex * _impuesto)), decimales, MidpointRounding.AwayFromZero)
                        .Precio2Ex = Math.Round((item.Precio2Ex + (item.Precio2Ex * _impuesto)), decimales, MidpointRounding.AwayFromZero)
                        .Precio3Ex = Math.Round((item.Precio3Ex + (item.Precio3Ex * _impuesto)), decimales, MidpointRounding.AwayFromZero)
                        .Precio1UEx = Math.Round((item.Precio1UEx + (item.Precio1UEx * _impuesto)), decimales, MidpointRounding.AwayFromZero)
                        .Precio2UEx = Math.Round((item.Precio2UEx + (item.Precio2UEx * _impuesto)), decimales, MidpointRounding.AwayFromZero)
                        .Precio3UEx = Math.Round((item.Precio3UEx + (item.Precio3UEx * _impuesto)), decimales, MidpointRounding.AwayFromZero)
                        .PrecioIVA = True
                    End With

                End If
                ' The item's own factor label appears only when FactorItem is positive and differs
                ' from the current global factor. For example, it is hidden when FactorItem is 0,
                ' or when it equals _currentFactor.Monto.
                lbFactorItem.Visible = (item.FactorItem > 0 And item.FactorItem <> _currentFactor.Monto)
                ' Replacing the detail source's data pushes this item into every control bound in
                ' FormLoaded at once.
                _itemBindingSource.DataSource = item
                btActualizarPrecios.Enabled = True
                ' Editability is decided per item after it is bound, so the controls already show
                ' its values.
                ApplyEditableState(item)
            Catch ex As Exception
                DevComponents.DotNetBar.ToastNotification.Show(Me, ex.Message, 4000)
            End Try
        End If
    End Sub
End Class
