Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports Pricing

''' <summary>
''' La actualizacion masiva: exportar los productos filtrados, importar un libro de precios y
''' aplicarlo bajo un id de carga; la busqueda de proveedores y la diferencia de costos.
''' </summary>
Public Class CargaMasivaTests
    ''' <summary>Las 15 columnas de la hoja PRECIOS$ que revisa la importacion.</summary>
    Private Shared ReadOnly Layout As String() = {"ItemCodi", "ItemDescrip", "ItemCodiClienInte", "NombMarc", "NombClaseItem", "NumePare", "CodinteBarr",
        "CodinteNuevo", "CodigMarcaNuevo", "CodinteModelNuevo", "Costsin", "PrecioNuevaNoIva", "Precion2", "Precion3", "Modificacion"}

    ''' <summary>
    ''' Covers three rejections and one accepted paste on the same form: a renamed price column, a
    ''' renamed code column, and a book without the prices sheet.
    ''' </summary>
    <Fact>
    Public Sub Importar_AceptaLas15ColumnasYRechazaOtroLayout()
        Dim frm = Abrir()
        Try
            ' Otro layout en el primer libro del formulario: no carga filas y avisa.
            Dim aOtro = Layout.ToArray()
            ' Index 11 is PrecioNuevaNoIva. Renaming only that header is enough to break the
            ' 15-column check.
            aOtro(11) = "Precio1"
            Soltar(frm, Libro(aOtro, {"ACEI001", 1.5, 2.5, 2.5, 2.5}))
            Assert.Empty(CType(Campo(frm, "_inputItems"), List(Of cItems)))
            ' The toast label is the one with an empty Name. Aviso relies on the same mark.
            Assert.True(frm.Controls.OfType(Of Label).Any(Function(l) l.Name = ""), "sin aviso")

            ' Pegado con Ctrl+V, con la primera columna bajo su otro nombre: el codigo se normaliza y
            ' el que no es producto queda fuera.
            aOtro = Layout.ToArray()
            ' The first column is renamed to ItemCodiSinFormato, which the import accepts as the
            ' code column.
            aOtro(0) = "ItemCodiSinFormato"
            ' The code has spaces and lower case, so it must be trimmed and upper-cased to match
            ' ACEI001. NOEXISTE is not in SAPROD.
            Dim sc As New Specialized.StringCollection From {Libro(aOtro, {" acei001 ", 1.5, 2.5, 2.5, 2.5}, {"NOEXISTE", 1.5, 2.5, 2.5, 2.5})}
            Clipboard.SetFileDropList(sc)
            ' The Ctrl+V handler takes the files from the clipboard's file drop list set just
            ' above.
            Evento(frm, "HandleKeyDown", frm, New KeyEventArgs(Keys.Control Or Keys.V))
            Esperar(frm, "_fileWorker")
            Assert.Equal("ACEI001", CType(Campo(frm, "_inputItems"), List(Of cItems)).Single().CodProd)
            Assert.Equal(1, Campo(frm, "_differentItemsCount"))
            ' lbProdLeidos shows the count of accepted rows as text, here "1".
            Assert.Equal("1", Ctl(Of Control)(frm, "lbProdLeidos").Text)

            ' Otro layout tras una lectura con codigos diferentes: el aviso es el del layout.
            aOtro = Layout.ToArray()
            aOtro(11) = "Precio1"
            Soltar(frm, Libro(aOtro, {"ACEI001", 1.5, 2.5, 2.5, 2.5}))
            ' A layout error after a good read must replace the earlier notice, not keep it.
            Assert.StartsWith("Error en el formato", Aviso(frm))

            ' Un libro con la hoja CARGA y sin la de precios: se avisa que falta la hoja y no carga filas.
            Dim tbCarga As New DataTable("CARGA")
            tbCarga.Columns.Add("Carga")
            tbCarga.Rows.Add("precios")
            Dim sDir = Path.Combine(Path.GetTempPath(), "cargamasiva")
            ' Writes a book with only the CARGA sheet into the folder that Libro uses. The book is
            ' read before Libro runs again and deletes the folder.
            TalteRex.Excel.Excel.PutLibros(tbCarga, "sinprecios", sDir)
            ' Exactly one message box is answered while this file is read.
            Assert.Equal(1, Apoyo.Responder(Sub() Soltar(frm, Path.Combine(sDir, "sinprecios.xlsx"))))
            Assert.StartsWith("Error en el formato", Aviso(frm))
            Assert.Equal("0", Ctl(Of Control)(frm, "lbProdLeidos").Text)
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Importar_DosLibrosSueltosOPegadosDuranteLaLecturaLeenSoloElPrimero()
        Dim frm = Abrir()
        Dim sUno = Path.Combine(Path.GetTempPath(), "cargamasiva-uno.xlsx")
        Try
            ' The first book is copied out of Libro's folder, because the next Libro call deletes
            ' that folder and would remove the original.
            File.Copy(Libro(Layout, {"ACEI001", 1.5, 2.5, 2.5, 2.5}), sUno, True)
            Dim sDos = Libro(Layout, {"MART001", 1.5, 2.5, 2.5, 2.5})
            ' Both files arrive in one drop. The Ctrl+V that follows comes while the first read is
            ' still running. The final assert shows that only the first file of the drop was read.
            Evento(frm, "HandleDragDrop", frm, New DragEventArgs(New DataObject(DataFormats.FileDrop, {sUno, sDos}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            Clipboard.SetFileDropList(New Specialized.StringCollection From {sDos})
            Evento(frm, "HandleKeyDown", frm, New KeyEventArgs(Keys.Control Or Keys.V))
            Esperar(frm, "_fileWorker")
            Assert.Equal("ACEI001", CType(Campo(frm, "_inputItems"), List(Of cItems)).Single().CodProd)
        Finally
            File.Delete(sUno)
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Aplicar_UnaFilaDiferenteActualizaElProductoBajoElIdDeCarga()
        Dim frm = Abrir()
        Dim cn = AppResources.Connection
        Try
            ' LEFT JOIN and COALESCE give Ex = 0 when ACEI001 has no ObnoLiaPrecioD row yet.
            Dim antes = cn.Tabla("SELECT P.Precio1, P.CostPro, COALESCE(D.Precio1Ex, 0) AS Ex FROM SAPROD P LEFT JOIN ObnoLiaPrecioD D ON D.CodProd = P.CodProd WHERE P.CodProd = 'ACEI001'").Rows(0)
            Dim nLog = CInt(cn.Tabla("SELECT COUNT(*) FROM ObnoLiaFactorLog WHERE Marca = 'CARGA MASIVA'").Rows(0)(0))
            ' floor(Ex) + 1.5 is always above Ex, so the row differs from the stored price.
            ' Example: Ex 10.25 gives p1 11.5.
            Dim p1 = Math.Floor(CDbl(antes("Ex"))) + 1.5
            ' ACEI001 gets cost 2.5 and prices p1, p1 - 0.5 and p1 - 1. NOEXISTE is not a product.
            Dim sLibro = Libro(Layout, {"ACEI001", 2.5, p1, p1 - 0.5, p1 - 1}, {"NOEXISTE", 1.5, 9.5, 9.5, 9.5})
            Soltar(frm, sLibro)
            Ctl(Of MetroSuite.MetroSwitch)(frm, "msActualizarPrecios").Checked = True
            Evento(frm, "UpdateButtonClick", Nothing, EventArgs.Empty)
            Esperar(frm, "_priceUpdateWorker")

            Dim r = cn.Tabla("SELECT P.Precio3, P.CostPro, D.Precio1Ex, D.FactorItem FROM SAPROD P INNER JOIN ObnoLiaPrecioD D ON D.CodProd = P.CodProd WHERE P.CodProd = 'ACEI001'").Rows(0)
            Assert.Equal(CDec(p1), CDec(r("Precio1Ex")))
            Assert.Equal(AppState.ActiveFactor.Monto, CDec(r("FactorItem")))
            ' The local Precio3 is the third foreign price times the factor, rounded to 2.
            ' Example: p1 11.5 and Monto 40 give 10.5 × 40 = 420.
            Assert.Equal(Decimal.Round(CDec(p1 - 1) * AppState.ActiveFactor.Monto, 2), CDec(r("Precio3")))
            Assert.Equal(CDec(antes("CostPro")), CDec(r("CostPro")))
            ' The newest CARGA log row for the product holds the price from before the load and
            ' the EntryGuid used to restore it.
            Dim log = cn.Tabla("SELECT EntryGuid, Precio1 FROM ObnoLiaPrecioDLog WHERE CodProd = 'ACEI001' AND Tipo = 'CARGA' ORDER BY Fecha DESC").Rows(0)
            Assert.Equal(CDec(antes("Precio1")), CDec(log("Precio1")))
            ' Each applied load adds one ObnoLiaFactorLog row marked 'CARGA MASIVA'.
            Assert.Equal(nLog + 1, CInt(cn.Tabla("SELECT COUNT(*) FROM ObnoLiaFactorLog WHERE Marca = 'CARGA MASIVA'").Rows(0)(0)))

            ' El mismo libro otra vez trae los precios actuales: va a la lista de auditoria.
            Soltar(frm, sLibro)
            Assert.True(Ctl(Of PictureBox)(frm, "pbItemsLeidos").Visible)
            ' Restores the load by its EntryGuid so later tests see the earlier prices.
            DataAccess.RestaurarObnoLiaPrecioDLog(CStr(log("EntryGuid")))
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Aplicar_UnProductoQueYaNoExisteFallaSoloYLaCargaQuedaRegistrada()
        Dim frm = Abrir()
        Dim cn = AppResources.Connection
        Dim sGuid As String = ""
        Try
            ' TEMP001, copia del aceite, se lee del libro y deja el ERP antes de aplicar.
            Dim aCols = cn.Tabla("SELECT * FROM SAPROD WHERE 1 = 0").Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToList()
            ' In the select list, the CodProd column is replaced by the literal 'TEMP001'. Every
            ' other column is copied from ACEI001.
            Dim aSel = aCols.Select(Function(c) If(c.ToUpper = "CODPROD", "'TEMP001'", c))
            cn.Ejecutar(String.Format("INSERT INTO SAPROD ({0}) SELECT {1} FROM SAPROD WHERE CodProd = 'ACEI001'", String.Join(", ", aCols), String.Join(", ", aSel)))
            Dim nLog = CInt(cn.Tabla("SELECT COUNT(*) FROM ObnoLiaFactorLog WHERE Marca = 'CARGA MASIVA'").Rows(0)(0))
            Soltar(frm, Libro(Layout, {"ACEI001", 2.5, 7.5, 7, 6.5}, {"TEMP001", 2.5, 8.5, 8, 7.5}))
            ' TEMP001 is deleted after the book is read and before the load is applied, so only
            ' the apply step meets the missing product.
            cn.Ejecutar("DELETE FROM SAPROD WHERE CodProd = 'TEMP001'")
            Ctl(Of MetroSuite.MetroSwitch)(frm, "msActualizarPrecios").Checked = True
            Evento(frm, "UpdateButtonClick", Nothing, EventArgs.Empty)
            Esperar(frm, "_priceUpdateWorker")
            sGuid = CStr(cn.Tabla("SELECT EntryGuid FROM ObnoLiaPrecioDLog WHERE CodProd = 'ACEI001' AND Tipo = 'CARGA' ORDER BY Fecha DESC").Rows(0)(0))

            ' ACEI001 still gets its new price even though the other row failed.
            Assert.Equal(7.5D, CDec(cn.Tabla("SELECT Precio1Ex FROM ObnoLiaPrecioD WHERE CodProd = 'ACEI001'").Rows(0)(0)))
            ' Only TEMP001 is collected in _failedItems.
            Assert.Equal("TEMP001", CType(Campo(frm, "_failedItems"), List(Of cItems)).Single().CodProd)
            Assert.Equal(nLog + 1, CInt(cn.Tabla("SELECT COUNT(*) FROM ObnoLiaFactorLog WHERE Marca = 'CARGA MASIVA'").Rows(0)(0)))
            ' The completion notice still shows despite the failed row.
            Assert.Equal("Proceso de Carga terminado", Aviso(frm))
        Finally
            frm.Dispose()
            cn.Ejecutar("DELETE FROM SAPROD WHERE CodProd = 'TEMP001'")
            ' sGuid stays empty if the test stops before the log read. The restore runs only when
            ' a load was logged.
            If sGuid.Length > 0 Then DataAccess.RestaurarObnoLiaPrecioDLog(sGuid)
        End Try
    End Sub

    ''' <summary>
    ''' El calculo de la carga masiva: con precios con impuesto, el precio en divisa del libro se
    ''' guarda sin impuesto y el precio local sale de el por el factor; el nivel no elegido queda.
    ''' </summary>
    <Fact>
    Public Sub Aplicar_ConPreciosConImpuestoElPrecioLocalQuitaElImpuestoUnaVez()
        Apoyo.Sesion()
        ' These values change only the in-memory Config. The next Sesion call reloads it from the
        ' database.
        AppResources.Config.PreciosIncluyeIVA = True
        AppResources.Config.Decimales = 2
        Dim org As New cItems With {.CodProd = "MIT01", .ImpDivisor = 1.16D, .Precio1 = 150, .Precio2 = 140, .Precio3 = 130}
        Dim fila As New cItems With {.CodProd = "MIT01", .Precio1Ex = 4.64D, .Precio2Ex = 3.48D, .Precio3Ex = 9}
        ' Factor 40. cPrecios selects levels 1 and 2 only, so level 3 is the level not chosen.
        Dim r = PriceModifier.actItemExcel(fila, org, 40, New cPrecios With {.Precio1 = True, .Precio2 = True})
        ' Worked: 4.64 / 1.16 = 4 and 4 × 40 = 160. 3.48 / 1.16 = 3 and 3 × 40 = 120. Precio3 is
        ' not selected, so it keeps 130 despite Precio3Ex 9.
        Assert.Equal({4D, 3D, 160D, 120D, 130D}, {r.Precio1Ex, r.Precio2Ex, r.Precio1, r.Precio2, r.Precio3})
    End Sub

    <Fact>
    Public Sub Exportar_EscribeTodosLosProductosFiltrados()
        Dim frm = Abrir()
        Try
            Dim cb = Ctl(Of ComboBox)(frm, "cbInstancias")
            ' The combo is bound to a List(Of cInstancias), so the item is picked from that list
            ' by DESCRIP.
            cb.SelectedItem = CType(cb.DataSource, List(Of cInstancias)).First(Function(i) i.DESCRIP = "VIVERES")
            For Each s In {"iiMesesSinMovimientos", "iiVendidosUltimosMeses", "iiNoCompradosUltimosMeses"}
                ' The three month filters are set to 0 before each export.
                Ctl(Of DevComponents.Editors.IntegerInput)(frm, s).Value = 0
            Next
            Dim Exportar = Function()
                               Evento(frm, "StartSearch", Nothing, EventArgs.Empty)
                               Esperar(frm, "_exportWorker")
                               ' The newest matching book in My Documents is the one just written.
                               ' It is deleted after reading so a later call cannot pick it up.
                               Dim sLibro = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Productos_GENERALVIVERES_*.xlsx").OrderBy(Function(f) File.GetLastWriteTime(f)).Last()
                               Dim tb = TalteRex.Excel.Excel.GetTablas(sLibro, "Productos")
                               File.Delete(sLibro)
                               ' The codes are sorted, so the comparison ignores the order the
                               ' rows were written in.
                               Return tb.AsEnumerable().Select(Function(x) CStr(x("CodProd"))).OrderBy(Function(c) c).ToList()
                           End Function
            ' Con existencia solo queda el arroz: el aceite de la misma instancia no tiene.
            Assert.Equal({"ARRZ001"}, Exportar())
            Assert.Equal("1", Ctl(Of Control)(frm, "lbProdExportados").Text)

            ' Mas de una pagina de iRowsExcel productos: el libro y la cuenta los tienen todos.
            Dim aCodigos = Enumerable.Range(1, iRowsExcel + 5).Select(Function(i) $"PAG{i:0000}").Append("ARRZ001").OrderBy(Function(c) c).ToList()
            AppResources.Connection.Ejecutar("INSERT INTO SAPROD (CodProd, Descrip, Marca, Refere, CodInst, Activo, EsServ, EsEnser, EsEmpaque, CantEmpaq, Unidad, DEsLote, Existen, ImpPorc, CostAnt, CostAct, CostPro, Precio1, Precio2, Precio3, PrecioU1, PrecioU2, PrecioU3) VALUES " &
                String.Join(", ", aCodigos.Where(Function(c) c.StartsWith("PAG")).Select(Function(c) $"('{c}', 'PAGINA {c}', '', '', 4, 1, 0, 0, 0, 0, '', 0, 1, 0, 1, 1, 1, 1, 1, 1, 0, 0, 0)")))
            Assert.Equal(aCodigos, Exportar())
            ' The label uses N0 formatting, so a large count shows with group separators.
            Assert.Equal(aCodigos.Count.ToString("N0"), Ctl(Of Control)(frm, "lbProdExportados").Text)
        Finally
            frm.Dispose()
            ' The PAG rows are removed in Finally, even if an assert failed.
            AppResources.Connection.Ejecutar("DELETE FROM SAPROD WHERE CodProd LIKE 'PAG%'")
        End Try
    End Sub

    <Fact>
    Public Sub BuscarProveedor_DevuelveElProveedorElegido()
        Apoyo.Sesion()
        Dim f As New FrmBuscar2()
        f.Show()
        ' DoEvents lets the form finish loading before the grid is checked.
        Application.DoEvents()
        Dim dg = Ctl(Of DataGridView)(f, "dgBus")
        Assert.True(dg.Enabled)
        ' Picks the row whose first cell is P002 and makes it current, as a click would.
        dg.CurrentCell = dg.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(0).Value) = "P002").Cells(0)
        ' The double-click handler stores the chosen supplier in oSaprov.
        Evento(f, "dgBus_DoubleClick", dg, EventArgs.Empty)
        Assert.Equal("DISTRIBUIDORA DE VIVERES ORIENTE", f.oSaprov.Descrip)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub VerificarCostos_ExportaLaDiferenciaAUnLibro()
        Apoyo.Sesion()
        Dim sDocs = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Books already in the folder are remembered, so only the ones this test creates are
        ' counted and deleted.
        Dim antes = Directory.GetFiles(sDocs, "AlveVex_DiferenciasCostos_*.xlsx")
        ' lItems is set in the initializer, before Show, so the form loads one item with a foreign
        ' cost of 6.5.
        Using f As New FrmVerificarCostos With {.lItems = New List(Of cItems) From {New cItems With {.CodProd = "DEST001", .CostProEx = 6.5D}}}
            f.Show()
            Assert.Equal("1", Ctl(Of Control)(f, "lbProdLeidos").Text)
            ' Checks that the difference label sits below the new-cost label rather than over it.
            Assert.True(Ctl(Of Control)(f, "lbDiferencia").Top >= Ctl(Of Control)(f, "lbCostoNuevo").Bottom, "filas encimadas")
            Ctl(Of Button)(f, "btExportar").PerformClick()
            Assert.StartsWith("SE HA CREADO EL LIBRO", Aviso(f))

            ' Una carpeta con el nombre del libro impide guardarlo: el aviso lo dice.
            Dim aCarpetas = Enumerable.Range(1, 5).Select(Function(i) Path.Combine(sDocs, $"AlveVex_DiferenciasCostos_{Now.AddSeconds(i):yyyyMMdd_HHmmss}.xlsx")).ToList()
            Try
                aCarpetas.ForEach(Sub(s) Directory.CreateDirectory(s))
                ' After 1.1 s the export's time stamp falls on one of those names, so a folder
                ' already holds the path and the book cannot be written.
                Thread.Sleep(1100)
                Ctl(Of Button)(f, "btExportar").PerformClick()
                Assert.StartsWith("No se pudo crear el libro", Aviso(f))
            Finally
                ' The folders are removed in Finally, whatever the assert found.
                aCarpetas.ForEach(Sub(s) Directory.Delete(s))
            End Try
        End Using
        Dim nuevos = Directory.GetFiles(sDocs, "AlveVex_DiferenciasCostos_*.xlsx").Except(antes).ToList()
        nuevos.ForEach(Sub(s) File.Delete(s))
        ' Only the first export produced a book.
        Assert.Single(nuevos)
    End Sub

    <Fact>
    Public Sub VerificarCostos_CadaAplicacionMuestraLaDiferenciaDeSuLibro()
        Dim frm = Abrir()
        Dim cn = AppResources.Connection
        Dim f = AppState.ActiveFactor.Monto
        ' La verificacion de costos que se abre se lee y se cierra, lo que deja seguir la aplicacion.
        Dim vistos As New List(Of String)
        ' The timer records each modal FrmVerificarCostos (its item codes and lbDiferencia text)
        ' and closes it. Closing lets the modal call return so the apply can finish.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each v In Application.OpenForms.OfType(Of FrmVerificarCostos)().Where(Function(x) x.Modal).ToList()
                                   vistos.Add(String.Join(",", CType(Campo(v, "lItemsDifCosto"), List(Of cItems)).Select(Function(i) i.CodProd)) & " " & Ctl(Of Control)(v, "lbDiferencia").Text)
                                   v.Close()
                               Next
                           End Sub
        Dim esperados As New List(Of String)
        t.Start()
        Try
            ' Each entry holds the code, the cost and the three prices for one book.
            For Each l In {New Object() {"DEST001", 6.5, 12.5, 11.5, 10.5}, New Object() {"ARRZ001", 50.5, 70.5, 69.5, 68.5}}
                Dim p = cn.Tabla(String.Format("SELECT Existen, CostPro FROM SAPROD WHERE CodProd = '{0}'", l(0))).Rows(0)
                ' Expected difference = Existen × new cost × factor − Existen × CostPro. Example:
                ' Existen 10, cost 6.5, factor 40 and CostPro 200 give 2600 − 2000 = 600.
                esperados.Add(l(0) & " " & TalteRex.Extensiones.Extensiones.stNum(CDec(p("Existen")) * CDec(l(1)) * f - CDec(p("Existen")) * CDec(p("CostPro"))))
                Soltar(frm, Libro(Layout, l))
                ' All three switches are on, so prices, costs and the cost check all run.
                For Each s In {"msActualizarPrecios", "msActualizarCostos", "msVerificarCostos"}
                    Ctl(Of MetroSuite.MetroSwitch)(frm, s).Checked = True
                Next
                Evento(frm, "UpdateButtonClick", Nothing, EventArgs.Empty)
                Esperar(frm, "_priceUpdateWorker")
                Assert.Equal(CDec(l(2)), CDec(cn.Tabla(String.Format("SELECT Precio1Ex FROM ObnoLiaPrecioD WHERE CodProd = '{0}'", l(0))).Rows(0)(0)))
            Next
            ' Each apply showed only its own book's product and difference, in order.
            Assert.Equal(esperados, vistos)
        Finally
            t.Dispose()
            frm.Dispose()
            ' Every unrestored CARGA load of the two products is restored, including one left by
            ' an earlier failed run.
            For Each r As DataRow In cn.Tabla("SELECT DISTINCT EntryGuid FROM ObnoLiaPrecioDLog WHERE Tipo = 'CARGA' AND Restaurado = 0 AND CodProd IN ('DEST001', 'ARRZ001')").Rows
                DataAccess.RestaurarObnoLiaPrecioDLog(CStr(r(0)))
            Next
        End Try
    End Sub

    ''' <summary>
    ''' El formulario cargado con una sesion de admin y la licencia vigente; su trabajo en segundo
    ''' plano vuelve a este hilo.
    ''' </summary>
    Private Function Abrir() As FrmCargaMasiva
        Apoyo.Sesion()
        ' With a WindowsFormsSynchronizationContext on this thread, the BackgroundWorker
        ' completion events are posted here. Esperar's DoEvents then runs them.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim frm As New FrmCargaMasiva()
        frm.Show()
        Return frm
    End Function

    ''' <summary>El aviso (toast) mas reciente del formulario.</summary>
    Private Function Aviso(ByVal frm As Control) As String
        ' Takes the first empty-named label in Controls order. It throws if no notice has been
        ' shown.
        Return frm.Controls.OfType(Of Label).First(Function(l) l.Name = "").Text
    End Function

    ''' <summary>Atiende los mensajes hasta que el trabajo termina y su cierre se ejecuta.</summary>
    Private Sub Esperar(ByVal frm As FrmCargaMasiva, ByVal sWorker As String)
        ' The worker is read from the form's private field by reflection.
        Dim w = CType(Campo(frm, sWorker), BackgroundWorker)
        Dim hasta = Now.AddSeconds(30)
        ' Pumps messages while the worker runs, for at most 30 s.
        Do While w.IsBusy AndAlso Now < hasta
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        ' Ten more rounds after IsBusy turns false let the posted RunWorkerCompleted handler run
        ' before the asserts.
        For i = 1 To 10
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>Suelta el libro sobre el formulario, como al arrastrarlo, y espera la lectura.</summary>
    Private Sub Soltar(ByVal frm As FrmCargaMasiva, ByVal sLibro As String)
        Evento(frm, "HandleDragDrop", frm, New DragEventArgs(New DataObject(DataFormats.FileDrop, {sLibro}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Esperar(frm, "_fileWorker")
    End Sub

    ''' <summary>
    ''' Un libro con la hoja CARGA y la hoja PRECIOS$ con los encabezados dados; cada fila es el
    ''' codigo, el costo y los tres precios. Borra los libros de la llamada anterior.
    ''' </summary>
    Private Function Libro(ByVal aEncabezados As String(), ByVal ParamArray aFilas As Object()()) As String
        Dim sDir = Path.Combine(Path.GetTempPath(), "cargamasiva")
        ' Deletes the previous call's folder. A path returned earlier no longer exists after this
        ' call.
        If Directory.Exists(sDir) Then Directory.Delete(sDir, True)
        Directory.CreateDirectory(sDir)
        ' A GUID name keeps each book distinct.
        Dim sNombre = Guid.NewGuid().ToString("N")
        Dim tbCarga As New DataTable("CARGA")
        tbCarga.Columns.Add("Carga")
        tbCarga.Rows.Add("precios")
        TalteRex.Excel.Excel.PutLibros(tbCarga, sNombre, sDir)
        Dim tb As New DataTable("PRECIOS$")
        For i = 0 To 14
            ' Columns 10 to 13 (Costsin, PrecioNuevaNoIva, Precion2, Precion3) are Double. The
            ' rest are String.
            tb.Columns.Add(aEncabezados(i), If(i >= 10 AndAlso i <= 13, GetType(Double), GetType(String)))
        Next
        For Each f In aFilas
            ' Each row fills the code, a fixed class, the cost and the three prices. Every other
            ' column is empty text.
            tb.Rows.Add(f(0), "", "", "", "clase", "", "", "", "", "", f(1), f(2), f(3), f(4), "")
        Next
        TalteRex.Excel.Excel.PutLibros(tb, sNombre, sDir)
        Return Path.Combine(sDir, sNombre & ".xlsx")
    End Function
End Class
