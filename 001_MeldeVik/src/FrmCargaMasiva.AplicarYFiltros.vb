' Runs a bulk price update on a background worker and handles the form's supplier, location,
' option and file-selection inputs. ProcessPriceUpdate walks the input items, pairs each with its
' stored original when any of the three prices is selected, recomputes prices with the active
' factor and writes them under one transaction id, collecting failures in _failedItems.
' OnPriceUpdateCompleted shows the failed-items button only when that list is non-empty, and the
' two picture-box clicks hand the audit or failed list to the audit form. Double-clicking the load
' label passes an .xls or .xlsx path to ProcessFile.
Imports TalteRex.Apis
Imports System.IO
Imports TalteRex
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Metro
Imports System.ComponentModel
Imports System.Threading
Imports Pricing

Partial Public Class FrmCargaMasiva
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    Private Sub ProcessPriceUpdate(sender As Object, e As DoWorkEventArgs)

        ' Sets the worker thread's culture so number and date formatting and parsing done during
        ' the update follow es-ES conventions.
        Dim ci = New System.Globalization.CultureInfo("es-ES")
        System.Threading.Thread.CurrentThread.CurrentCulture = ci

        ' A new list on each run, so failures from an earlier run are not shown again.
        _failedItems = New List(Of cItems)

        ' Originals are read only when at least one price is selected; otherwise each item is its
        ' own destination below.
        If _pricesToUpdate.Precio1 = True Or _pricesToUpdate.Precio2 = True Or _pricesToUpdate.Precio3 = True Then
            _originalItems = DataAccess.getItemsOriginalTemp(_inputItems)
        End If

        ' One GUID per run, passed to every putPrecios call so all price writes of this run share
        ' the same transaction id.
        Dim idTran As String = System.Guid.NewGuid.ToString

        ' The inventory cost is read once before the loop and written back after all items,
        ' whether or not some items failed.
        Dim oCostoInventario = DataAccess.getCostoInventario()
        Dim id As Long
        For Each oItemOrigen In _inputItems
            Dim oItemDestino As cItems

            If _pricesToUpdate.Precio1 = True Or _pricesToUpdate.Precio2 = True Or _pricesToUpdate.Precio3 = True Then
                ' A code with no original row (the product left the ERP after the read) fails
                ' alone, so the run goes on and the inventory cost is still written. On duplicate
                ' codes the first match wins.
                oItemDestino = _originalItems.Where(Function(c) c.CodProd = oItemOrigen.CodProd).FirstOrDefault
                If oItemDestino Is Nothing Then
                    oItemOrigen.ErrorDescrip = "El producto no existe"
                    _failedItems.Add(oItemOrigen)
                    _priceUpdateWorker.ReportProgress(1)
                    Continue For
                End If
            Else
                ' With no price selected, actItemExcel works from the input values alone.
                oItemDestino = oItemOrigen
            End If

            ' The recomputed item replaces oItemOrigen, so error text and the failed list carry
            ' the new prices.
            oItemOrigen = PriceModifier.actItemExcel(oItemOrigen, oItemDestino, AppState.ActiveFactor.Monto, _pricesToUpdate)

            ' An item is written only when _applyPrices is set and the three computed prices don't
            ' sum to zero; for example prices 10, -10 and 0 sum to 0, so the item is skipped and
            ' counted neither as processed nor as failed.
            If oItemOrigen.Precio1Ex + oItemOrigen.Precio2Ex + oItemOrigen.Precio3Ex <> 0 And _applyPrices Then
                Dim oResp = DataAccess.putPrecios(oItemOrigen, _applyPrices, _updateCosts, False, idTran)
                If oResp.EsError = False Then
                    _processedCount += 1
                Else
                    oItemOrigen.ErrorDescrip = oResp.ErrorMsg
                    _failedItems.Add(oItemOrigen)
                End If
            End If

            ' One progress step per item, including skipped items, while the missing-product
            ' branch reports its own step before Continue, so each input item reports once.
            _priceUpdateWorker.ReportProgress(1)
        Next
        id = DataAccess.putCostoInventario(oCostoInventario)
    End Sub

    Private Sub OnPriceUpdateCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' Failures stay reviewable through pbItemsPorcesados only when there are any.
        pbItemsPorcesados.Visible = (_failedItems.Count > 0)
        FrmPpal.CircProgress.IsRunning = False
        ' e.Error is set when the DoWork handler threw; its message is shown in the toast for 2000
        ' ms.
        Dim msg As String = If(e.Error Is Nothing, "Proceso de Carga terminado", "Proceso de Carga interrumpido: " & e.Error.Message)
        ToastNotification.Show(Me, msg, 2000)
    End Sub

    Private Sub ShowAuditItems(sender As Object, e As EventArgs) Handles pbItemsLeidos.Click
        If _auditItems.Count > 0 Then
            ' The list is assigned to the form's default instance before Show so the form opens
            ' with it.
            FrmItemsAuditoria.lItemsAuditoria = _auditItems
            FrmItemsAuditoria.Show()
        End If
    End Sub

    Private Sub ShowFailedItems(sender As Object, e As EventArgs) Handles pbItemsPorcesados.Click
        If _failedItems.Count > 0 Then
            FrmItemsAuditoria.lItemsAuditoria = _failedItems
            FrmItemsAuditoria.Show()
        End If
    End Sub

    Private Sub OnSupplierCodeKeyDown(sender As Object, e As KeyEventArgs) Handles txCodProv.KeyDown
        ' Cleared on every key press, so the description only reflects a code confirmed with
        ' Enter.
        lbProvDescrip.Text = ""
        If e.KeyCode = Keys.Enter Then
            ' Starting from an empty cSAPROV means an empty code on Enter clears both the code and
            ' the description.
            _currentSupplier = New cSAPROV
            e.Handled = True
            If txCodProv.Text.Length > 0 Then
                _currentSupplier = DataAccess.getSAPROV(txCodProv.Text)
            End If
            txCodProv.Text = _currentSupplier.CodProv
            lbProvDescrip.Text = _currentSupplier.Descrip
        ElseIf e.KeyCode = Keys.F4 Then
            SearchSupplier()
        ElseIf e.KeyCode = Keys.Escape Then
            _currentSupplier = New cSAPROV
            txCodProv.Text = _currentSupplier.CodProv
            lbProvDescrip.Text = _currentSupplier.Descrip
        End If
    End Sub

    Private Sub OnSupplierSearchClick(sender As Object, e As EventArgs) Handles btProv.Click
        SearchSupplier()
    End Sub

    Private Sub SearchSupplier()
        txCodProv.Text = ""
        lbProvDescrip.Text = ""
        Dim dr = FrmBuscar2.ShowDialog()
        ' Only a selection fills the fields and moves focus to txNumeroD; a cancelled search
        ' leaves both blank because they were cleared first.
        If Not FrmBuscar2.oSaprov Is Nothing Then
            txCodProv.Text = FrmBuscar2.oSaprov.CodProv
            lbProvDescrip.Text = FrmBuscar2.oSaprov.Descrip
            txNumeroD.Focus()
        End If
    End Sub

    Private Sub OnLocationKeyDown(sender As Object, e As KeyEventArgs) Handles txCodUbic.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True

            Dim oItem As New TalteRex.cItemGenerico
            ' An empty code binds an empty cItemGenerico, clearing whatever the location controls
            ' showed.
            If txCodUbic.Text.Length > 0 Then
                oItem = DataAccess.getSADEPO(txCodUbic.Text)
            End If
            _locationBindingSource.DataSource = oItem
        End If
    End Sub

    Private Sub OnUpdateCostsToggled(sender As Object, newValue As Boolean) Handles msActualizarCostos.CheckedChanged
        msVerificarCostos.Enabled = msActualizarCostos.Checked
    End Sub

    Private Sub OnNoDivisionInfoToggled(sender As Object, newValue As Boolean) Handles msSinInformacionDiv.CheckedChanged
        ' Every toggle first zeroes and disables the factor and the last-purchase switch; only
        ' checking re-enables them with the amount of the bound cFactor.
        diFactor.Value = 0.0
        diFactor.Enabled = False

        msInfoUltimaCompra.Enabled = False
        msInfoUltimaCompra.Checked = False

        If msSinInformacionDiv.Checked = True Then
            Dim oFactorMonto As cFactor
            oFactorMonto = CType(AppState.Bindings.DataSource, cFactor)
            diFactor.Value = oFactorMonto.Monto
            diFactor.Enabled = True
            msInfoUltimaCompra.Enabled = True
        End If
    End Sub

    Private Sub OnLastPurchaseInfoToggled(sender As Object, newValue As Boolean) Handles msInfoUltimaCompra.CheckedChanged
        diFactor.Value = 0.0
        diFactor.Enabled = False
        ' Unchecking leaves the factor at zero and disabled.
        If msInfoUltimaCompra.Checked = True Then
            Dim oFactorMonto As cFactor
            oFactorMonto = CType(AppState.Bindings.DataSource, cFactor)
            diFactor.Value = oFactorMonto.Monto
            diFactor.Enabled = True
        End If

    End Sub

    Private Sub OnTransactionChanged(sender As Object, e As EventArgs) Handles cbTransaccion.SelectedIndexChanged
        ' Supplier entry is enabled only for transaction codes E1 and E3.
        Dim aCodConPurc() As String = {"E1", "E3"}
        Dim pActProv = aCodConPurc.Contains(cbTransaccion.SelectedValue)

        txCodProv.Enabled = pActProv
        btProv.Enabled = pActProv

    End Sub

    Private Sub HandleKeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is turned into a Tab so it moves focus to the next control.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyChar = ChrW(Keys.Escape) Then
        End If
    End Sub

    Private Sub SelectFile(sender As Object, e As EventArgs) Handles lbCargaMasiva.DoubleClick
        ' oFD refers to FileDialog, so the chosen name is read from FileDialog; FileName is
        ' cleared first so a cancelled dialog leaves it empty and nothing is processed.
        Dim oFD = FileDialog
        oFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        oFD.FileName = ""
        oFD.Filter = "Archivo Excel|*.xls|Archivo Excel 2007|*.xlsx"
        Dim result = oFD.ShowDialog
        oFD = Nothing

        If FileDialog.FileName.Length > 0 Then
            Dim oFInfo As New IO.FileInfo(FileDialog.FileName)
            ' The extension is compared upper-cased; any other extension is ignored.
            Select Case UCase(oFInfo.Extension.ToUpper)
                Case ".XLS", ".XLSX"
                    ProcessFile(FileDialog.FileName)
                Case Else

            End Select
        End If
    End Sub

End Class
