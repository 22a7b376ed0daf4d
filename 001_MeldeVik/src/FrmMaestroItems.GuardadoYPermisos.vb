' Partial form class for editing one item's costs and prices, handling the price-entry, saving,
' permission and display side of the form. Every handler works on the same cItems object held in
' _itemBindingSource.DataSource, and conversions use _currentFactor.Monto. Second-currency fields
' write converted local values into that item when they lose focus. Pressing Enter or toggling
' ckActivo enables btActualizarPrecios, whose click handler removes tax if needed, saves through
' DataAccess.putPrecios and shows the tax-inclusive values again. ApplyDisplayFormat,
' ApplyEditableState and ApplyCostVisibility set format, enabled state and visibility from the
' configuration and permissions.
Partial Public Class FrmMaestroItems
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    ''' <summary>
    ''' Converts second-currency values to local currency as each field loses focus. Costs are
    ''' multiplied by the factor, so 10 at a factor of 4000 gives 40000. Prices go through
    ''' Calcular.Precio. With a factor of zero or less, nothing is converted, nor from a field left at
    ''' zero (no foreign value yet), so passing through it keeps the local value.
    ''' </summary>
    Private Sub ApplyFactorToItem(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles diCostAntEx.Leave, _
                                          diCostProEx.Leave, _
                                          diCostActEx.Leave, _
                                          diPrecio1Ex.Leave, _
                                          diPrecio2Ex.Leave, _
                                          diPrecio3Ex.Leave, _
                                          diPrecio1UEx.Leave, _
                                          diPrecio2UEx.Leave, _
                                          diPrecio3UEx.Leave

        ' The handler edits the bound item directly rather than the local controls, and
        ' ResetBindings at the end pushes the new values onto them.
        Dim item = DirectCast(Me._itemBindingSource.DataSource, cItems)

        ' Uses And rather than AndAlso, so the sender cast runs even when the factor is zero. A
        ' non-DoubleInput sender would throw here.
        If _currentFactor.Monto > 0 And DirectCast(sender, DevComponents.Editors.DoubleInput).Value > 0 Then

            ' The sender is matched by control name, so each case only reads the field that was
            ' actually left.
            Select Case DirectCast(sender, _
                                    DevComponents.Editors.DoubleInput).Name

                Case diCostAntEx.Name
                    item.CostAnt = diCostAntEx.Value * _currentFactor.Monto

                Case diCostProEx.Name
                    item.CostPro = diCostProEx.Value * _currentFactor.Monto

                Case diCostActEx.Name
                    item.CostAct = diCostActEx.Value * _currentFactor.Monto

                Case diPrecio1Ex.Name
                    item.Precio1 = Calcular.Precio(diPrecio1Ex.Value, item)

                Case diPrecio2Ex.Name
                    item.Precio2 = Calcular.Precio(diPrecio2Ex.Value, item)

                Case diPrecio3Ex.Name
                    item.Precio3 = Calcular.Precio(diPrecio3Ex.Value, item)

                Case diPrecio1UEx.Name
                    item.PrecioU1 = Calcular.Precio(diPrecio1UEx.Value, item)

                Case diPrecio2UEx.Name
                    item.PrecioU2 = Calcular.Precio(diPrecio2UEx.Value, item)

                Case diPrecio3UEx.Name
                    item.PrecioU3 = Calcular.Precio(diPrecio3UEx.Value, item)

            End Select

            ' Cleared after any conversion, so a newly converted price is not treated as one to
            ' save with tax.
            item.PrecioIVAGuardar = False

        End If

        ' The field's own value is written first, then the bound controls reload their values from the
        ' item (reassigning the same item to DataSource changes nothing).
        CType(sender, Control).DataBindings("Value").WriteValue()
        Me._itemBindingSource.ResetBindings(False)

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached elsewhere. Tab or D (either
    ''' case) turns the number typed in the field into a price that gives that margin on the selling
    ''' price. Example: cost 60 with 40 typed gives 60 / (1 - 0.40) = 100.
    ''' </summary>
    Private Sub ComputeMarginOnKeyPress(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = vbTab) Or _
            UCase(e.KeyChar) = "D" Then

            ' Without a second-currency average cost there is nothing to mark up, so the typed
            ' value is left as entered.
            If diCostProEx.Value > 0 Then

                With DirectCast(Me._itemBindingSource.DataSource, cItems)
                    Dim input = DirectCast(sender, _
                                    DevComponents.Editors.DoubleInput)

                    Dim dMargen = CDec(input.Value)
                    ' Always divides diCostProEx, whichever field raised the event, and the result
                    ' replaces the typed margin.
                    input.Value = diCostProEx.Value / (1 - (dMargen / 100))

                End With

            End If
        End If
    End Sub

    Private Sub SetUpdateButtonState(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles ckActivo.CheckedChanged

        ' Skips the call while the button is Nothing.
        If btActualizarPrecios IsNot Nothing Then

            btActualizarPrecios.Enabled = True

        End If
    End Sub

    Private Sub SavePrices(ByVal sender As Object, _
                           ByVal e As System.EventArgs) _
                           Handles btActualizarPrecios.Click

        Dim item = DirectCast(Me._itemBindingSource.DataSource, cItems)

        ' Saves the factor in effect with the item, so the stored local prices record the rate
        ' they came from.
        item.FactorItem = _currentFactor.Monto

        ' VAT is stripped only when the configuration says prices include tax, the item carries
        ' tax, and the selection added it (PrecioIVA), whichever field was changed. All three
        ' conditions are evaluated, because this uses And rather than AndAlso.
        If Pricing.AppResources.Config.PreciosIncluyeIVA And item.ImpPorc > 0 And item.PrecioIVA = True Then

            Dim divisor = item.ImpDivisor
            Dim dec = Pricing.AppResources.Config.Decimales

            With item

                ' Local prices are rounded to whole units and second-currency prices to
                ' Config.Decimales, both with banker's rounding. Example: at a divisor of 1.19,
                ' 11900 becomes 10000, and a result of 2.5 would round to 2.
                .Precio1 = Decimal.Round(.Precio1 / divisor, 0, MidpointRounding.ToEven)
                .Precio2 = Decimal.Round(.Precio2 / divisor, 0, MidpointRounding.ToEven)
                .Precio3 = Decimal.Round(.Precio3 / divisor, 0, MidpointRounding.ToEven)

                .Precio1Ex = Decimal.Round(.Precio1Ex / divisor, dec, MidpointRounding.ToEven)
                .Precio2Ex = Decimal.Round(.Precio2Ex / divisor, dec, MidpointRounding.ToEven)
                .Precio3Ex = Decimal.Round(.Precio3Ex / divisor, dec, MidpointRounding.ToEven)

                ' The item is net now; after the save it is shown again with the tax added back.
                .PrecioIVA = False

            End With

            ' Unit prices exist only for packaging items, so they are divided only for those.
            If item.EsEmpaque Then

                With item

                    .PrecioU1 = Decimal.Round(.PrecioU1 / divisor, 0, MidpointRounding.ToEven)
                    .PrecioU2 = Decimal.Round(.PrecioU2 / divisor, 0, MidpointRounding.ToEven)
                    .PrecioU3 = Decimal.Round(.PrecioU3 / divisor, 0, MidpointRounding.ToEven)

                    .Precio1UEx = Decimal.Round(.Precio1UEx / divisor, dec, MidpointRounding.ToEven)
                    .Precio2UEx = Decimal.Round(.Precio2UEx / divisor, dec, MidpointRounding.ToEven)
                    .Precio3UEx = Decimal.Round(.Precio3UEx / divisor, dec, MidpointRounding.ToEven)

                End With

            End If
        End If

        ' Created up front so the No answer has a response object to mark as failed.
        Dim tr As New TalteRex.cRespTran
        ' A lot item is saved without asking. Otherwise the user must confirm, because the change
        ' reaches every item of the same reference.
        Select Case item.DEsLote

            Case True
                tr = DataAccess.putPrecios(item, , , , "")

            Case False
                Select Case MsgBox("Este cambio afectará todos los items de esta referencia." & _
                                    Chr(13) & _
                                    "¿Desea aplicar los cambios a todos estos ítems?", vbYesNo, Pricing.AppResources.ProgramData.sNombre)

                    Case vbYes

                        tr = DataAccess.putPrecios(item, , , , "")

                    Case vbNo
                        ' The flag makes the toast below show this message instead of the success
                        ' text.
                        tr.EsError = True
                        tr.ErrorMsg = "No se modificó el precio"
                End Select

        End Select

        ' The saved item is shown again as its selection shows it (tax added back), so a change
        ' after this save and the next save start from the values on the screen.
        If Pricing.AppResources.Config.PreciosIncluyeIVA And item.ImpPorc > 0 Then
            ' Passes the grid as sender so the selected item's prices are loaded again, tax
            ' included, before the bindings refresh.
            UpdateSelectedItemPrices(dgProductos, EventArgs.Empty)
            Me._itemBindingSource.ResetBindings(False)
        End If

        ' The success text is replaced by the error message whenever the response is flagged as an
        ' error, including the user's No.
        Dim sMsg As String = "Precios guardados."
        If tr.EsError Then sMsg = tr.ErrorMsg

        ' The notification stays up for 4000 milliseconds.
        DevComponents.DotNetBar.ToastNotification.Show(Me, _
                                                       sMsg, _
                                                       4000)

    End Sub

    Private Sub OnGridCellClick(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                Handles dgProductos.CellClick
        ' Only clicks on the row that is already current are acted on.
        ' A header click on an empty grid has no current row.
        If dgProductos.CurrentRow IsNot Nothing AndAlso e.RowIndex = dgProductos.CurrentRow.Index Then
            ' The flag is set for a click on any column of the current row.
            Me._ordenCodigo = True
            ' Debug.Print is compiled only into builds with DEBUG defined.
            System.Diagnostics.Debug.Print( _
                                String.Format("CellClick ------ Fila:{0} Columna:{1}", _
                                                e.RowIndex, _
                                                e.ColumnIndex))
            Select Case e.ColumnIndex
                Case 0
                    Me._ordenCodigo = True
            End Select
        End If
    End Sub

    Private Sub ApplyDisplayFormat()
        ' All foreign-currency fields share one format built from Config.Decimales, e.g. 2 gives
        ' "#0.00".
        Dim Display = String.Format("#0{0}", ".".PadRight(Pricing.AppResources.Config.Decimales + 1, "0"))

        ' Only the second-currency fields get this format. The local-currency fields keep whatever
        ' format they already had.
        With diCostAntEx
            .DisplayFormat = Display
        End With

        With diCostProEx
            .DisplayFormat = Display
        End With

        With diCostActEx
            .DisplayFormat = Display
        End With

        With diPrecio1Ex
            .DisplayFormat = Display
        End With

        With diPrecio2Ex
            .DisplayFormat = Display
        End With

        With diPrecio3Ex
            .DisplayFormat = Display
        End With

        With diPrecio1UEx
            .DisplayFormat = Display
        End With

        With diPrecio2UEx
            .DisplayFormat = Display
        End With

        With diPrecio3UEx
            .DisplayFormat = Display
        End With
    End Sub

    Private Sub ApplyEditableState(ByVal item As cItems)
        ' Editing is allowed unless the no-modify permission is set.
        Dim Permiso = Pricing.AppResources.Permissions.AccNoModificarMaestroItem = False

        ' The local previous and average costs are changed only for production items. For other
        ' items their enabled state stays as it was.
        If item.EsProd Then
            With diCostAnt
                .Enabled = Permiso
            End With

            With diCostPro
                .Enabled = Permiso
            End With
        End If

        With diCostAct
            .Enabled = Permiso
        End With

        With diPrecio1
            .Enabled = Permiso
        End With

        With diPrecio2
            .Enabled = Permiso
        End With

        With diPrecio3
            .Enabled = Permiso
        End With

        ' Local unit prices apply only to packaging items, matching the unit-price division in
        ' SavePrices.
        If item.EsEmpaque Then

            With diPrecioU1
                .Enabled = Permiso
            End With

            With diPrecioU2
                .Enabled = Permiso
            End With

            With diPrecioU3
                .Enabled = Permiso
            End With
        End If

        ' The second-currency costs follow the permission for every item, unlike their local
        ' counterparts above.
        With diCostAntEx
            .Enabled = Permiso
        End With

        With diCostProEx
            .Enabled = Permiso
        End With

        With diCostActEx
            .Enabled = Permiso
        End With

        With diPrecio1Ex
            .Enabled = Permiso
        End With

        With diPrecio2Ex
            .Enabled = Permiso
        End With

        With diPrecio3Ex
            .Enabled = Permiso
        End With

        ' The second-currency unit prices follow the same packaging rule as the local ones.
        If item.EsEmpaque Then
            With diPrecio1UEx
                .Enabled = Permiso
            End With

            With diPrecio2UEx
                .Enabled = Permiso
            End With

            With diPrecio3UEx
                .Enabled = Permiso
            End With
        End If

        ' Locking ckActivo also stops its CheckedChanged handler from enabling the update button.
        With ckActivo
            .Enabled = Permiso
        End With
    End Sub

    Private Sub ApplyCostVisibility()
        ' Costs are shown unless the hide-costs permission is set. Local and second-currency costs
        ' are hidden together, whatever the item.
        Dim verCostos = Pricing.AppResources.Permissions.AccOcultarCostos = False

        With diCostAnt
            .Visible = verCostos
        End With

        With diCostPro
            .Visible = verCostos
        End With

        With diCostAct
            .Visible = verCostos
        End With

        With diCostAntEx
            .Visible = verCostos
        End With

        With diCostProEx
            .Visible = verCostos
        End With

        With diCostActEx
            .Visible = verCostos
        End With
    End Sub

    Private Sub ToggleBarcodeSearch()
        ' Each call flips the barcode search mode, and the label shows whether it is on.
        If Me._barcodeSearch = False Then
            Me._barcodeSearch = True
        Else
            Me._barcodeSearch = False
        End If

        With lbCodBar
            .Visible = Me._barcodeSearch
        End With
    End Sub

    Private Sub OnUpdateKeyPress(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                 Handles Me.KeyPress
        ' Enter is swallowed and replaced by a Tab, moving focus to the next control. It also
        ' enables the update button, so confirming a field readies the save.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            SendKeys.Send(vbTab)

            btActualizarPrecios.Enabled = True

        ElseIf e.KeyChar = ControlChars.Tab Then
            ' A Tab reaching this handler is only marked handled, with no further action.
            e.Handled = True
        End If
    End Sub

End Class
