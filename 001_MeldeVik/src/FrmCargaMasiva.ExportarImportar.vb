' Runs the bulk-load form's background product operations: exporting a filtered product table to a
' workbook, reading a price workbook into item lists, and starting a price update.
' ImportProductsWork fills _inputItems, _auditItems, _differentItemsCount and _importMessage.
' OnImportCompleted reads these on the UI thread to show counts, enable the update button and pick
' a toast. UpdateButtonClick takes _inputItems, sets the price and cost flags and a zero counter,
' then starts _priceUpdateWorker, whose progress OnProcessProgressChanged shows as processed over
' total.
Imports System.Text.RegularExpressions
Imports DevComponents.DotNetBar
Imports MeldeVik.DataAccess

Partial Public Class FrmCargaMasiva
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    Private Sub OnExportCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' A search that threw leaves no table of its own: nothing is exported and its error is shown.
        If e.Error IsNot Nothing Then _exportTable = New DataTable
        lbProdExportados.Text = _exportTable.Rows.Count.ToString("N0")
        ' The file name suffix is built from the active filters. The instance name loses every
        ' non-alphanumeric character, so "Sucursal 1-A" gives "_Sucursal1A". Brand and reference
        ' text are appended exactly as typed.
        Dim sFiltros As String = If(cbInstancias.Text.Length > 0, "_" & Regex.Replace(cbInstancias.Text, "[^A-Za-z0-9]", ""), "") &
            If(iiMesesSinMovimientos.Value > 0, "_SinMovimientos", "") &
            If(iiVendidosUltimosMeses.Value > 0, "_Vendidos", "") &
            If(iiCompradosUltimosMeses.Value > 0, "_Comprados", "") &
            If(iiNoCompradosUltimosMeses.Value > 0, "_NoComprados", "") &
            If(txMarca.Text.Length > 0, String.Format("_{0}", txMarca.Text), "") &
            If(txRefere.Text.Length > 0, String.Format("_{0}", txRefere.Text), "")
        ' The seconds-resolution timestamp gives repeated exports with the same filters distinct
        ' names.
        Dim sNombreArchivo As String = String.Format("Productos{0}_{1:yyyyMMdd_HHmmss}", sFiltros, Now)
        ' The failure text is the default. It is replaced only on a successful write or an empty
        ' table, so a PutLibros result whose first item is False keeps it and drops the second
        ' item.
        Dim sMensaje As String = String.Format("No se pudo exportar {0}", sNombreArchivo)
        If e.Error IsNot Nothing Then
            sMensaje &= vbCrLf & e.Error.Message
        ElseIf _exportTable.Rows.Count > 0 Then
            Dim resultado As Tuple(Of Boolean, String) = TalteRex.Excel.Excel.PutLibros(_exportTable, sNombreArchivo)
            If resultado.Item1 Then sMensaje = String.Format("Archivo {0} exportado{1}{2}", sNombreArchivo, vbCrLf, resultado.Item2)
        Else
            sMensaje = "No hay productos para exportar"
        End If
        ToastNotification.Show(Me, sMensaje, 3000)
        ' The spinner and button are restored on every path, including an empty or failed export.
        FrmPpal.CircProgress.IsRunning = False
        btExportarExcel.Enabled = True
    End Sub

    Private Sub OnImportCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.AllowDrop = True
        Me.Cursor = Cursors.Default
        If e.Error IsNot Nothing Then _importMessage = "No se pudo leer el archivo: " & e.Error.Message
        ' The Integer count is converted implicitly to the label text.
        lbProdLeidos.Text = _inputItems.Count
        pbItemsLeidos.Visible = _auditItems.Count > 0
        If _inputItems.Count > 0 Then
            btActualizarExcel.Enabled = True
        End If

        ' These messages overwrite each other in order, so the different-items message wins over
        ' the audit message and the layout or read error.
        If pbItemsLeidos.Visible Then
            _importMessage = "Items relacionados con lo precios actuales"
        End If
        If _differentItemsCount > 0 Then
            _importMessage = "Items diferentes, proceso abortado"
            ' The button is enabled here even when _inputItems is empty. In that case
            ' UpdateButtonClick's count check keeps the worker from starting.
            btActualizarExcel.Enabled = True
        End If
        If _importMessage.Length > 0 Then
            ToastNotification.Show(Me, _importMessage, 3000)
        End If

    End Sub
    Private Sub UpdateButtonClick(sender As Object, e As EventArgs) Handles btActualizarExcel.Click
        Dim bSeguir As Boolean = True
        If msActualizarPrecios.Checked Then
            ' The verification dialog appears only when both cost switches are on. Otherwise
            ' bSeguir stays True and the update goes ahead without it.
            If msActualizarCostos.Checked And msVerificarCostos.Checked Then
                bSeguir = True
                FrmVerificarCostos.lItems = _inputItems
                Dim result As DialogResult = FrmVerificarCostos.ShowDialog()
                bSeguir = FrmVerificarCostos.bCostosVerificados
            End If
            If _inputItems.Count > 0 And bSeguir Then

                FrmPpal.CircProgress.IsRunning = True
                ' This is always True here, because this branch runs only when msActualizarPrecios
                ' is checked.
                _applyPrices = msActualizarPrecios.Checked
                _updateCosts = msActualizarCostos.Checked
                _processedCount = 0
                lbProdProcesados.Text = String.Format("0/{0}", _inputItems.Count)
                ' Disabling the button keeps a second click from starting the worker again while
                ' it runs.
                btActualizarExcel.Enabled = False
                ' The three price switches are copied into one object before the worker starts.
                ' The update then uses the selection made at click time.
                _pricesToUpdate = New cPrecios With {.Precio1 = msPrecio1.Checked, .Precio2 = msPrecio2.Checked, .Precio3 = msPrecio3.Checked}
                _priceUpdateWorker.RunWorkerAsync()
            End If
        Else
            Dim msg As String = "No hay nada que hacer"
            ToastNotification.Show(Me, msg, 3000)
        End If
    End Sub



    Private Sub ImportProductsWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Reset so the completion handler shows a toast only when this run set a message, and
        ' counts only from this run, also when the read below throws.
        _importMessage = ""
        _differentItemsCount = 0
        _inputItems = New List(Of cItems)
        _auditItems = New List(Of cItems)
        Dim dtExcel As DataTable = TalteRex.Excel.Excel.GetTablas(_workbookPath, "PRECIOS$")

        ' The layout check needs at least one row and 15 or more columns. Column 0 may carry
        ' either accepted header, columns 2 to 14 must match exactly, and column 1 is not checked.
        If dtExcel.Rows.Count > 0 AndAlso dtExcel.Columns.Count >= 15 AndAlso ((dtExcel.Columns.Item(0).ColumnName = "ItemCodi" Or dtExcel.Columns.Item(0).ColumnName = "ItemCodiSinFormato") And dtExcel.Columns.Item(2).ColumnName = "ItemCodiClienInte" And dtExcel.Columns.Item(3).ColumnName = "NombMarc" And dtExcel.Columns.Item(4).ColumnName = "NombClaseItem" And dtExcel.Columns.Item(5).ColumnName = "NumePare" And dtExcel.Columns.Item(6).ColumnName = "CodinteBarr" And dtExcel.Columns.Item(7).ColumnName = "CodinteNuevo" And dtExcel.Columns.Item(8).ColumnName = "CodigMarcaNuevo" And dtExcel.Columns.Item(9).ColumnName = "CodinteModelNuevo" And dtExcel.Columns.Item(10).ColumnName = "Costsin" And dtExcel.Columns.Item(11).ColumnName = "PrecioNuevaNoIva" And dtExcel.Columns.Item(12).ColumnName = "Precion2" And dtExcel.Columns.Item(13).ColumnName = "Precion3" And dtExcel.Columns.Item(14).ColumnName = "Modificacion") Then
            ' Both accepted first headers end up under one name before the table is written.
            dtExcel.Columns.Item(0).ColumnName = "ItemCodiSinFormato"

            ' The sheet is written first and then read back through getItemsTemp, so the bDif and
            ' bIgPrec flags come from that round trip.
            Dim codesiguales As Integer = CInt(putObnoLiaPrecioDTemp(dtExcel))

            Dim lItems As List(Of cItems) = getItemsTemp()

            ' Items flagged bDif are kept out of the update list. Their count goes into
            ' _differentItemsCount, and items matching current prices (bIgPrec) go into the audit list.
            _inputItems = lItems.Where(Function(i) i.bDif = False).ToList()
            _auditItems = lItems.Where(Function(i) i.bIgPrec = True).ToList()
            ' For example, 10 items with 2 bDif and 3 bIgPrec give 8 to update, 3 to audit and a
            ' count of 2. The audit filter ignores bDif, so a flagged item can still be audited.
            _differentItemsCount = lItems.Where(Function(i) i.bDif = True).ToList().Count

        Else
            _inputItems = New List(Of cItems)
            _auditItems = New List(Of cItems)
            ' This layout message can later be replaced by OnImportCompleted's messages.
            _importMessage = "Error en el formato de la tabla, posiblemente error en el layout"
        End If

    End Sub
    Private Sub OnProcessProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        ' This runs on the UI thread and reads the _processedCount kept by the update worker. The
        ' total is taken from _inputItems at each report.
        lbProdProcesados.Text = String.Format("{0}/{1}", _processedCount, _inputItems.Count)
    End Sub
End Class
