' Windows Forms bulk-load screen that exports filtered products to Excel and reads Excel workbooks
' back in, each job on its own BackgroundWorker. LoadForm must run first: it creates the three
' workers, fills the combo boxes and sets up the label bindings. Files arrive by drag-and-drop or
' Ctrl+V and go through ProcessFile, which starts _fileWorker only when the workbook has a sheet
' whose name starts with CARGA. The export button copies the filters into _itemSearch, and
' _exportWorker then pages through DataAccess.getItems to build _exportTable.
Imports System.ComponentModel
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Metro
Imports Pricing

Partial Public Class FrmCargaMasiva
    Inherits DevComponents.DotNetBar.Metro.MetroForm


#Region "Funciones"

    ''' <summary>
    ''' Creates the workers before anything else, because ProcessFile and StartSearch call IsBusy
    ''' and RunWorkerAsync on them. The price-update and file workers report progress, and both send
    ''' it to the same OnProcessProgressChanged handler.
    ''' </summary>
    Private Sub LoadForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Instanciar el Background que carga productos
        _exportWorker = New BackgroundWorker
        AddHandler _exportWorker.DoWork, AddressOf LoadItemsWork
        AddHandler _exportWorker.RunWorkerCompleted, AddressOf OnExportCompleted


        _priceUpdateWorker = New BackgroundWorker With {
            .WorkerReportsProgress = True
        }
        AddHandler _priceUpdateWorker.DoWork, AddressOf ProcessPriceUpdate
        AddHandler _priceUpdateWorker.ProgressChanged, AddressOf OnProcessProgressChanged
        AddHandler _priceUpdateWorker.RunWorkerCompleted, AddressOf OnPriceUpdateCompleted

        'Instanciar el BackGround que lee los archivos al arrastrarlos o al presionar "Ctrl + V" para pegar y cargar
        _fileWorker = New BackgroundWorker With {
            .WorkerReportsProgress = True
        }
        AddHandler _fileWorker.DoWork, AddressOf ImportProductsWork
        AddHandler _fileWorker.ProgressChanged, AddressOf OnProcessProgressChanged
        AddHandler _fileWorker.RunWorkerCompleted, AddressOf OnImportCompleted

        With cbInstancias
            .ValueMember = "CODINST"
            .DisplayMember = "DescripAll"
            .DataSource = DataAccess.getInstancias
        End With
        ' Index 0 preselects the first instance, so getInstancias must return at least one row.
        cbInstancias.SelectedIndex = 0

        Dim trans = TransactionTypes.getTiposTransacciones

        With cbTransaccion
            .ValueMember = "Codigo"
            .DisplayMember = "Descrip"
            .DataSource = trans
        End With


        iiMesesSinMovimientos.Value = 12
        iiVendidosUltimosMeses.Value = 12
        iiCompradosUltimosMeses.Value = 0
        iiNoCompradosUltimosMeses.Value = 12

        msInfoUltimaCompra.Enabled = False 'NO Disponible


        'Si la Liciencia sigue vigente...
        If AppResources.LicenseResponse.DiasLicencia > 0 Then
            'Permitir Importar y Exportar
            btExportarExcel.Visible = 1
            btActualizarExcel.Visible = 1
        End If

        Try
            ' The Count check stops the same binding being added twice. An exception from Add is
            ' swallowed, which leaves the label unbound.
            If lbFactor.DataBindings.Count = 0 Then
                Dim bind = lbFactor.DataBindings.Add("Text", AppState.Bindings, "Monto")
                bind.FormattingEnabled = True
                bind.FormatString = AppState.FixedFormat
            End If


        Catch ex As Exception

        End Try

        lbIncluyeImpuestosA.Visible = AppResources.Config.PreciosIncluyeIVA
        lbIncluyeImpuestosB.Visible = AppResources.Config.PreciosIncluyeIVA

        'Asignar los Objetos Bind
        _supplierBindingSource.DataSource = New cSAPROV
        _locationBindingSource.DataSource = New TalteRex.cItemGenerico
        Try
            ' Only lbProvDescrip is checked because both labels get their bindings in the same
            ' step.
            If lbProvDescrip.DataBindings.Count = 0 Then
                lbProvDescrip.DataBindings.Add("Text", _supplierBindingSource, "Descrip")
                lbUbicDescrip.DataBindings.Add("Text", _locationBindingSource, "Descrip")

            End If
        Catch ex As Exception

        End Try


    End Sub


    Private Sub HandleDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only file drops get the Copy effect. Any other data keeps the effect at None, so
        ' DragDrop does not fire for it. The read counter is reset and the read progress bar is
        ' shown.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            lbProdLeidos.Text = 0
            pbItemsLeidos.Visible = True
            pbItemsPorcesados.Visible = False
            lbProdProcesados.Text = ""
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub HandleDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim myFiles() As String
        'Almacenamos todos los archivos en la matriz
        myFiles = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' The update button is enabled on every drop, even when no dropped file has a valid sheet.
        btActualizarExcel.Enabled = True
        ' Every dropped file goes through ProcessFile in turn; the first with a valid sheet is read.
        For Each s As String In myFiles
            ProcessFile(s)
        Next
    End Sub

    Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' VB evaluates = before And, so this is Ctrl held together with V. The toast appears on
        ' every Ctrl+V, even when the clipboard holds no files.
        If e.Control And e.KeyCode = Keys.V Then
            Dim msg = "Extrayendo datos, por favor espere... "
            Dim n = ToastNotification.Show(Me, msg, 3000)
            If Clipboard.GetFileDropList.Count > 0 Then
                ' Only the first clipboard file is checked. Any path containing .XLS passes this
                ' test, and ProcessFile then checks the real extension.
                If Clipboard.GetFileDropList(0).ToUpper.Contains(".XLS") Or Clipboard.GetFileDropList(0).ToUpper.Contains(".XLSX") Then
                    Dim archivo = Clipboard.GetFileDropList(0)

                    ProcessFile(archivo)

                End If
            End If

        End If
    End Sub

    Private Sub ProcessFile(ByVal cArchivo As String)
        ' One read at a time: a file dropped or pasted while _fileWorker is busy is not read.
        If _fileWorker.IsBusy Then Exit Sub
        Dim msg As String = ""
        Dim finfo As New FileInfo(cArchivo)
        ' Extensions other than .XLS and .XLSX leave msg empty, so the file is ignored without a
        ' message.
        Select Case UCase(finfo.Extension.ToUpper)
            Case ".XLSX", ".XLS"

                Dim hojas = TalteRex.Excel.Excel.GetHojas(cArchivo)

                ' The sheet-name match ignores case, and one matching sheet is enough. Dropping is
                ' switched off and the path is stored in _workbookPath for the worker to read.
                If hojas.Where(Function(p) p.ToUpper.StartsWith("CARGA")).Count > 0 Then

                    Me.Cursor = Cursors.WaitCursor
                    Me.AllowDrop = False
                    _workbookPath = cArchivo
                    _fileWorker.RunWorkerAsync()

                Else
                    Me.AllowDrop = True

                    Me.Cursor = Cursors.Default

                    msg = "No se encontraron hojas validas para procesar el Archivo"
                End If

        End Select

        If msg.Length > 0 Then
            Dim n = ToastNotification.Show(Me, msg, 3000)
        End If
    End Sub

    Private Sub StartSearch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExportarExcel.Click
        ' Disabling the button stops a second click from calling RunWorkerAsync while
        ' _exportWorker is busy, which would throw.
        btExportarExcel.Enabled = False
        FrmPpal.CircProgress.IsRunning = True


        ' Filter values are copied from the controls here, on the UI thread, before the worker
        ' starts. With msInfoUltimaCompra on, the search factor is 0.
        _itemSearch = New cBuscarItems With {
            .Existencia = msExistencia.Checked,
            .SinInformacionDiv = msSinInformacionDiv.Checked,
            .Inst = CType(cbInstancias.SelectedItem, cInstancias),
            .Marca = txMarca.Text,
            .Refere = txRefere.Text,
            .Codigo = "",
            .Todo = "",
            .Excel = True,
            .RowsMult = 1,
            .MesesSinMovimientos = iiMesesSinMovimientos.Value,
            .VendidosUltimosMeses = iiVendidosUltimosMeses.Value,
            .CompradosUltimosMeses = iiCompradosUltimosMeses.Value,
            .NoCompradosUltimosMeses = iiNoCompradosUltimosMeses.Value,
            .IncluyeIVA = AppResources.Config.PreciosIncluyeIVA,
            .TipoTran = cbTransaccion.SelectedValue,
            .CodUbic = txCodUbic.Text,
            .CodProv = txCodProv.Text,
            .NumeroD = txNumeroD.Text,
            .Factor = If(
            msInfoUltimaCompra.Checked = False, CDec(diFactor.Value), CDec(0))
            }
        _exportWorker.RunWorkerAsync()


    End Sub


    ''' <summary>
    ''' Runs on the worker thread. The finished table is left in _exportTable for the completion
    ''' handler.
    ''' </summary>
    Private Sub LoadItemsWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        ' Example: a factor of 1.15 passes through unchanged; 0 (no factor) becomes 1, which keeps the
        ' stored foreign-currency values.
        Dim factor = If(Not diFactor.Value = 0, CDec(diFactor.Value), CDec(1))

        ' For an export getItems gives one page of iRowsExcel rows: while a page comes back full, the
        ' next one is read, so the workbook holds every product that the filters find.
        Dim tb = DataAccess.getItems(_itemSearch)
        ' pagina starts as the same list as tb, so the first test checks the first page. Example:
        ' with iRowsExcel = 1000, pages of 1000 and then 400 rows give 1400 rows. When the total
        ' is an exact multiple, one more request is made and it returns zero rows.
        Dim pagina = tb
        Do While pagina.Count = iRowsExcel
            _itemSearch.RowsMult += 1S
            pagina = DataAccess.getItems(_itemSearch)
            tb.AddRange(pagina)
        Loop


        ' factor is diFactor.Value or 1, so the overload without the IVA flag and factor runs only
        ' when diFactor holds -1.
        If factor <> -1 Then
            _exportTable = PriceModifier.Lista2TablaProductos(tb, AppResources.Config.PreciosIncluyeIVA, AppResources.Config.Decimales, factor)
        Else

            _exportTable = PriceModifier.Lista2TablaProductos(tb, AppResources.Config.Decimales)
        End If

    End Sub

#End Region

End Class
