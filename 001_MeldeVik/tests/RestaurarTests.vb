Imports System.Globalization
Imports System.Threading
Imports Pricing

''' <summary>
''' Restaurar precios (FrmRestaurarPrecios) e historico del factor (FrmHistoricoFactor).
''' </summary>
Public Class RestaurarTests

    ' Precios locales y en divisa de los productos de la referencia HER-100 (MART001 y MART002).
    Private Shared Function Precios() As String
        ' The LEFT JOIN keeps products that have no currency row. Convert.ToString turns their
        ' DBNull values into empty text and writes decimals with a dot, so one joined string can
        ' be compared before and after.
        Dim dt = AppResources.Connection.Tabla("SELECT P.CodProd, P.CostAnt, P.CostAct, P.CostPro, P.Precio1, P.Precio2, P.Precio3, P.PrecioU1, D.CostActEx, D.Precio1Ex, D.Precio2Ex, D.Precio3Ex FROM SAPROD P LEFT JOIN ObnoLiaPrecioD D ON D.CodProd = P.CodProd WHERE P.Refere = 'HER-100' ORDER BY P.CodProd")
        Return String.Join("|", dt.AsEnumerable().SelectMany(Function(r) r.ItemArray).Select(Function(v) Convert.ToString(v, CultureInfo.InvariantCulture)))
    End Function

    <Fact>
    Public Sub RestaurarCarga_DevuelveLosPreciosQueReemplazo()
        Apoyo.Sesion()
        ' Una grabacion sin carga deja precios en divisa; la carga cambia MART001 y, por la
        ' referencia, tambien los precios locales de MART002.
        DataAccess.putPrecios(New cItems With {.CodProd = "MART001", .EsProd = True, .Activo = True, .CostAct = 700, .Precio1 = 1100, .CostActEx = 17, .Precio1Ex = 27})
        ' The snapshot is taken after the save without a load id, so restoring the load must
        ' return exactly to this state.
        Dim antes = Precios(), sGuid = Guid.NewGuid().ToString()
        ' The fifth argument tags this save as a load with sGuid.
        Assert.False(DataAccess.putPrecios(New cItems With {.CodProd = "MART001", .EsProd = True, .Activo = True, .CostAct = 900, .Precio1 = 1500, .Precio2 = 1400, .CostActEx = 22, .Precio1Ex = 37}, , , , sGuid).EsError)
        Assert.NotEqual(antes, Precios())

        Using frm As New FrmRestaurarPrecios()
            frm.Show()
            Dim dgv = Ctl(Of DataGridView)(frm, "dgvLogCarga")
            ' Single fails if the load is missing or listed more than once.
            Dim fila = dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CType(r.DataBoundItem, cObnoLiaPrecioDLog).EntryGuid = sGuid)
            ' The count of 2 covers MART001 and MART002, which the load reached through their
            ' shared reference.
            Assert.Equal(2, CType(fila.DataBoundItem, cObnoLiaPrecioDLog).Productos)
            fila.Selected = True
            Apoyo.Responder(Sub() Evento(frm, "dgvLogCarga_CellDoubleClick", dgv, New DataGridViewCellEventArgs(0, fila.Index)), DialogResult.Yes)
            ' Both local and currency prices must match the snapshot exactly.
            Assert.Equal(antes, Precios())
            ' A restored load no longer appears in the list.
            Assert.DoesNotContain(CType(dgv.DataSource, List(Of cObnoLiaPrecioDLog)), Function(l) l.EntryGuid = sGuid)

            ' Un doble clic sin carga elegida no restaura nada, y lo dice.
            dgv.ClearSelection()
            ' A row index of -1 with nothing selected stands for a double click that chose no
            ' load.
            Evento(frm, "dgvLogCarga_CellDoubleClick", dgv, New DataGridViewCellEventArgs(0, -1))
            Assert.Contains(frm.Controls.OfType(Of Label)(), Function(l) l.Text = "No se pudieron restaurar los precios.")
        End Using
    End Sub

    <Fact>
    Public Sub HistoricoFactor_UnaFilaPorDiaConLasTasasRegistradas()
        Apoyo.Sesion()
        ' The DataTable has the Fecha, Compra and Venta columns that putObnoLiaPrecioMonedaLog is
        ' given.
        Dim tb As New DataTable()
        tb.Columns.Add("Fecha", GetType(Date))
        tb.Columns.Add("Compra", GetType(Decimal))
        tb.Columns.Add("Venta", GetType(Decimal))
        tb.Rows.Add(New Date(2002, 3, 5), 36.5D, 37D)
        DataAccess.putObnoLiaPrecioMonedaLog(tb)

        ' La ventana principal arma el formato del factor con sus decimales (dos aqui) y aloja el
        ' historico en su pestana; corre como demo vencida, asi que los botones de Excel no se muestran.
        Dim original = DataAccess.getConfiguracion(), cfg = DataAccess.getConfiguracion()
        cfg.DecimalesFactor = 2
        DataAccess.putConfiguracion(cfg)
        ' The culture is restored in Finally because the formatted value checked later depends on
        ' it.
        Dim cultura = Thread.CurrentThread.CurrentCulture
        ' The default instances from My.Forms are used so that the history window reached later is
        ' the one hosted in the tab.
        Dim ppal As FrmPpal = Global.MeldeVik.My.MyProject.Forms.FrmPpal
        Try
            Apoyo.Responder(Sub() ppal.Show())
            ppal.MetroTab.SelectedTab = ppal.TabHistoricoFactor
            Dim hist As FrmHistoricoFactor = Global.MeldeVik.My.MyProject.Forms.FrmHistoricoFactor
            Assert.False(Ctl(Of Control)(hist, "btCrearExcel").Visible Or Ctl(Of Control)(hist, "btActualizarExcel").Visible)
            ' Picking any day loads the whole month.
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(hist, "dtPeriodo").Value = New Date(2002, 3, 20)
            Dim dt = CType(CType(Campo(hist, "bsHistoricoFactor"), BindingSource).DataSource, DataTable)
            ' The month has 31 rows, one per day, the last one on day 31.
            Assert.Equal(31, dt.Rows.Count)
            Assert.Equal({"Fecha", "Compra", "Venta", "Comment"}, dt.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
            Assert.Equal(New Date(2002, 3, 31), CDate(dt.Rows(30)("Fecha")))
            ' Row index 4 is the fifth day, the only one with recorded rates. Row 5 has none and
            ' reads as 0, not as null.
            Assert.Equal({36.5, 37.0}, {CDbl(dt.Rows(4)("Compra")), CDbl(dt.Rows(4)("Venta"))})
            Assert.Equal(0.0, CDbl(dt.Rows(5)("Compra")))
            ' With two decimals and a comma separator, the grid shows 36.5 ending in "36,50".
            Assert.EndsWith("36,50", CStr(Ctl(Of DataGridView)(hist, "dgvHistoricoFactor").Rows(4).Cells(1).FormattedValue))
        Finally
            ppal.Dispose()
            DataAccess.putConfiguracion(original)
            Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub RestaurarCarga_UnItemDeLoteRecuperaLosPreciosDeSusLotes()
        Apoyo.Sesion()
        ' Returns the lot count, the lowest and highest Precio1 and the highest cost, so one array
        ' shows whether every lot changed.
        Dim lotes = Function() AppResources.Connection.Tabla("SELECT COUNT(*), MIN(Precio1), MAX(Precio1), MAX(Costo) FROM SALOTE WHERE CodProd = 'VAC001'").Rows(0).ItemArray.Select(Function(v) CDec(v)).ToArray()
        Dim antes = lotes()
        ' El maestro graba el item de lote sin id de carga, y con el sus lotes.
        Dim item = DataAccess.getItems(New cBuscarItems With {.Codigo = "VAC001", .Todo = "", .Marca = "", .Refere = ""}).Single()
        item.Precio1 = 650
        item.CostAct = 450
        ' An empty load id still saves the lots along with the item.
        Assert.False(DataAccess.putPrecios(item, , , , "").EsError)
        Assert.Equal({2D, 650D, 650D, 450D}, lotes())

        Using frm As New FrmRestaurarPrecios()
            frm.Show()
            Dim dgv = Ctl(Of DataGridView)(frm, "dgvLogCarga")
            ' The save without an id shows up in the log with an EntryGuid that starts with the
            ' item code. First takes the earliest such row in grid order.
            Dim fila = dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CType(r.DataBoundItem, cObnoLiaPrecioDLog).EntryGuid.StartsWith("VAC001-"))
            fila.Selected = True
            Apoyo.Responder(Sub() Evento(frm, "dgvLogCarga_CellDoubleClick", dgv, New DataGridViewCellEventArgs(0, fila.Index)), DialogResult.Yes)
        End Using
        ' After the restore, the item's lots match the values taken before the save.
        Assert.Equal(antes, lotes())
    End Sub

    <Fact>
    Public Sub HistoricoFactor_ElMesExportadoSeVuelveAImportar()
        Apoyo.Sesion()
        Dim cn = AppResources.Connection
        ' Clears that year's rates and inserts one known rate, so the month holds a single value
        ' to export.
        cn.Ejecutar("DELETE FROM ObnoLiaPrecioMonedaLog WHERE YEAR(Fecha) = 2001")
        cn.Ejecutar("INSERT INTO ObnoLiaPrecioMonedaLog (MonedaID, Fecha, Compra, Venta, Comment) VALUES (1, '2001-02-03', 10.5, 11.25, '')")
        ' The file in My Documents is deleted in Finally.
        Dim sArchivo = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Historico2001.xlsx"
        Dim cultura = Thread.CurrentThread.CurrentCulture
        Using frm As New FrmHistoricoFactor()
            Try
                frm.Show()
                Assert.True(Ctl(Of Control)(frm, "btCrearExcel").Visible)
                Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(frm, "dtPeriodo").Value = New Date(2001, 2, 10)
                Evento(frm, "btCrearExcel_Click", frm, EventArgs.Empty)
                ' Deleting the rows after the export means only the import can bring them back.
                cn.Ejecutar("DELETE FROM ObnoLiaPrecioMonedaLog WHERE YEAR(Fecha) = 2001")

                ' Builds drop arguments that carry the exported file as a file drop.
                Dim soltar As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {sArchivo}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                ' Zero is expected, so the drop raises no dialog.
                Assert.Equal(0, Apoyo.Responder(Sub() Evento(frm, "FrmHistoricoFactor_DragDrop", frm, soltar)))
                Assert.True(Ctl(Of Control)(frm, "btActualizarExcel").Enabled)
                Evento(frm, "btActualizarExcel_Click", frm, EventArgs.Empty)
                Dim l = DataAccess.getMonedaLog(1, "01/02/2001")
                ' The "0.##" format with InvariantCulture gives "10.5/11.25" whatever the current
                ' culture.
                Assert.Equal({"10.5/11.25"}, l.Select(Function(m) String.Format(CultureInfo.InvariantCulture, "{0:0.##}/{1:0.##}", m.Compra, m.Venta)))
            Finally
                ' Restores the culture even if an assertion failed.
                Thread.CurrentThread.CurrentCulture = cultura
                IO.File.Delete(sArchivo)
            End Try
        End Using
    End Sub
End Class
