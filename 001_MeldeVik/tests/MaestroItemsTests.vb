Imports Pricing
Imports DevComponents.Editors

''' <summary>
''' El maestro de items: busqueda por texto y por codigo de barras, conversion con el factor y
''' guardado de precios con su historico. Las pruebas usan sus propios productos (MIT01 a MIT03, de
''' una misma referencia; MIT03 con lotes) y los borran al terminar.
''' </summary>
Public Class MaestroItemsTests
    Private Const sqlQuitar As String = "DELETE FROM SAPROD WHERE CodProd LIKE 'MIT0%'; DELETE FROM SACODBAR WHERE CodProd LIKE 'MIT0%'; DELETE FROM SALOTE WHERE CodProd LIKE 'MIT0%'; DELETE FROM ObnoLiaPrecioD WHERE CodProd LIKE 'MIT0%'; DELETE FROM ObnoLiaPrecioDLog WHERE CodProd LIKE 'MIT0%';"
    Private Const sqlPoner As String = sqlQuitar & " INSERT INTO SAPROD (CodProd, Descrip, Refere, Marca, CodInst, Activo, EsServ, EsEnser, EsEmpaque, CantEmpaq, Unidad, DEsLote, Existen, ImpPorc, CostAnt, CostAct, CostPro, Precio1, Precio2, Precio3, PrecioU1, PrecioU2, PrecioU3) VALUES" &
        " ('MIT01', 'PINZA MITAD A', 'MIT-R', '', 3, 1, 0, 0, 0, 0, '', 0, 5, 16, 80, 80, 80, 150, 140, 130, 0, 0, 0), ('MIT02', 'PINZA MITAD B', 'MIT-R', '', 3, 1, 0, 0, 0, 0, '', 0, 5, 16, 80, 80, 80, 150, 140, 130, 0, 0, 0)," &
        " ('MIT03', 'PINZA MITAD LOTE', 'MIT-R', '', 3, 1, 0, 0, 0, 0, '', 1, 5, 16, 80, 80, 80, 150, 140, 130, 0, 0, 0); INSERT INTO SACODBAR (CodProd, CodAlte) VALUES ('MIT02', '7700000000026');" &
        " INSERT INTO SALOTE (CodProd, NroLote, CodUbic, Cantidad, Costo, Precio1, Precio2, Precio3, PrecioU1, PrecioU2, PrecioU3) VALUES ('MIT03', 'L-1', '01', 5, 80, 150, 140, 130, 0, 0, 0);"

    <Fact>
    Public Sub Buscar_PorTextoYPorCodigoDeBarras()
        Dim frm = Abrir()
        Try
            Assert.Equal({"MIT01", "MIT02", "MIT03"}, Buscar(frm, "pinza mitad", False))
            Elegir(frm, "MIT03")
            Assert.Equal({"MIT02"}, Buscar(frm, "7700000000026", True))
            ' Sin filas no hay fila actual: un clic en el encabezado (CellClick con la fila -1, como
            ' lo da Windows) no hace nada.
            Assert.Empty(Buscar(frm, "ninguno", False))
            Evento(frm, "OnGridCellClick", Ctl(Of DataGridView)(frm, "dgProductos"), New DataGridViewCellEventArgs(0, -1))
        Finally
            Cerrar(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Guardar_UnPrecioGuardaSuDivisaYRegistraElCambioDeLaReferencia()
        Dim frm = Abrir()
        Try
            Elegir(frm, "MIT01")
            Poner(frm, "diPrecio2", 160, "RecalculateExCosts")
            Assert.Equal(1, Guardar(frm, DialogResult.Yes))

            Assert.Equal(160D, Valor("SELECT SUM(Precio2) / 2 FROM SAPROD WHERE CodProd IN ('MIT01', 'MIT02')"))
            Assert.Equal(140D, Valor("SELECT Precio2 FROM SAPROD WHERE CodProd = 'MIT03'"))
            Assert.Equal(Decimal.Round(160D / AppState.ActiveFactor.Monto, AppResources.Config.Decimales, MidpointRounding.AwayFromZero), Valor("SELECT Precio2Ex FROM ObnoLiaPrecioD WHERE CodProd = 'MIT01'"))
            ' Una sola entrada del historico, con los valores de antes de los dos items que cambio.
            Dim tb = AppResources.Connection.Tabla("SELECT COUNT(DISTINCT EntryGuid), COUNT(*), SUM(Precio2) FROM ObnoLiaPrecioDLog WHERE CodProd LIKE 'MIT0%' AND Tipo = 'MAESTRO' AND CodUsua = 'admin' AND Restaurado = 0")
            Assert.Equal({1D, 2D, 280D}, tb.Rows(0).ItemArray.Select(Function(x) CDec(x)).ToArray())
        Finally
            Cerrar(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Guardar_ElItemDeLoteNoPreguntaNiTocaLaReferenciaYUnNoNoGuarda()
        Dim frm = Abrir()
        Try
            Elegir(frm, "MIT01")
            Poner(frm, "diPrecio2", 160, "RecalculateExCosts")
            Assert.Equal(1, Guardar(frm, DialogResult.No))
            Assert.Equal(140D, Valor("SELECT MAX(Precio2) FROM SAPROD WHERE CodProd LIKE 'MIT0%'"))

            Elegir(frm, "MIT03")
            Poner(frm, "diPrecio2", 170, "RecalculateExCosts")
            Assert.Equal(0, Guardar(frm, DialogResult.Yes))
            Assert.Equal(170D, Valor("SELECT Precio2 FROM SAPROD WHERE CodProd = 'MIT03'"))
            Assert.Equal(170D, Valor("SELECT Precio2 FROM SALOTE WHERE CodProd = 'MIT03'"))
            Assert.Equal(280D, Valor("SELECT SUM(Precio2) FROM SAPROD WHERE CodProd IN ('MIT01', 'MIT02')"))
            Assert.Equal(1D, Valor("SELECT COUNT(*) FROM ObnoLiaPrecioDLog WHERE CodProd LIKE 'MIT0%'"))
        Finally
            Cerrar(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Historico_UnaCargaConSuIdSeRegistraUnaSolaVez()
        Apoyo.Sesion()
        AppResources.Connection.Ejecutar(sqlPoner)
        Try
            Dim item = DataAccess.getItems(New cBuscarItems With {.Codigo = "MIT01", .Todo = "", .Marca = "", .Refere = ""}).Single()
            item.Precio2 = 150
            Dim sId = Guid.NewGuid().ToString()
            Assert.False(DataAccess.putPrecios(item, True, True, False, sId).EsError)
            Assert.Equal(sId, AppResources.Connection.Tabla("SELECT EntryGuid FROM ObnoLiaPrecioDLog WHERE CodProd LIKE 'MIT0%'").AsEnumerable().Select(Function(r) r(0)).Distinct().Single())
        Finally
            AppResources.Connection.Ejecutar(sqlQuitar)
        End Try
    End Sub

    <Fact>
    Public Sub Conversion_AlSalirDeUnCampoSeVeElValorDeLaOtraMoneda()
        Dim frm = Abrir()
        Try
            Dim f = AppState.ActiveFactor.Monto
            Elegir(frm, "MIT01")
            ' El item no tiene precios en divisa: pasar por un campo en divisa en cero no borra el local.
            Poner(frm, "diPrecio3Ex", 0, "ApplyFactorToItem")
            Assert.Equal(130.0, Ctl(Of DoubleInput)(frm, "diPrecio3").Value)
            Poner(frm, "diPrecio2", 162, "RecalculateExCosts")
            Assert.Equal(162.0, Ctl(Of DoubleInput)(frm, "diPrecio2").Value)
            Assert.Equal(CDbl(Decimal.Round(162D / f, AppResources.Config.Decimales, MidpointRounding.AwayFromZero)), Ctl(Of DoubleInput)(frm, "diPrecio2Ex").Value)
            Poner(frm, "diCostActEx", 2.5, "ApplyFactorToItem")
            Assert.Equal(CDbl(2.5D * f), Ctl(Of DoubleInput)(frm, "diCostAct").Value)
            ' Fuera del campo, la divisa se ve con sus dos decimales.
            Assert.Equal((2.5).ToString("F2"), Ctl(Of DoubleInput)(frm, "diCostActEx").Text)
            Poner(frm, "diPrecio1Ex", 4, "ApplyFactorToItem")
            Assert.Equal(CDbl(4 * f), Ctl(Of DoubleInput)(frm, "diPrecio1").Value)
        Finally
            Cerrar(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Margen_LaTeclaPConvierteElMargenEnPrecioYUnMargenDe100NoLoCambia()
        Dim frm = Abrir()
        Try
            Elegir(frm, "MIT01")
            Dim di = Ctl(Of DoubleInput)(frm, "diPrecio1")
            ' Costo promedio 80 con margen 50 sobre el precio de venta: 160.
            di.Value = 50
            Evento(frm, "PriceInputKeyPress", di, New KeyPressEventArgs("P"c))
            Assert.Equal(160.0, di.Value)
            di.Value = 100
            Evento(frm, "PriceInputKeyPress", di, New KeyPressEventArgs("P"c))
            Assert.Equal(100.0, di.Value)
        Finally
            Cerrar(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Permisos_VentasNoVeCostosNiEditaYVeLosPreciosConImpuesto()
        Dim frm = Abrir("VENTAS", True)
        Try
            Elegir(frm, "MIT01")
            Assert.Equal(162.4, Ctl(Of DoubleInput)(frm, "diPrecio2").Value)
            Assert.False(Ctl(Of DoubleInput)(frm, "diPrecio2").Enabled)
            Assert.False(Ctl(Of DoubleInput)(frm, "diCostAct").Visible)
        Finally
            Cerrar(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Guardar_ConPreciosConImpuestoGuardaLosPreciosSinElImpuesto()
        Dim frm = Abrir("admin", True)
        Try
            ' Sin cambios: el impuesto que la seleccion sumo (16 %) se quita al guardar.
            Elegir(frm, "MIT03")
            Assert.Equal(174.0, Ctl(Of DoubleInput)(frm, "diPrecio1").Value)
            Assert.Equal(0, Guardar(frm, DialogResult.Yes))
            Assert.Equal({150D, 140D, 130D}, {Valor("SELECT Precio1 FROM SAPROD WHERE CodProd = 'MIT03'"), Valor("SELECT Precio2 FROM SAPROD WHERE CodProd = 'MIT03'"), Valor("SELECT Precio3 FROM SALOTE WHERE CodProd = 'MIT03'")})
            ' Sin volver a elegirlo, el precio en divisa cambia (4 sin impuesto) y se guarda otra vez sin impuesto.
            Poner(frm, "diPrecio1Ex", 4.64, "ApplyFactorToItem")
            Assert.Equal(0, Guardar(frm, DialogResult.Yes))
            Assert.Equal({Decimal.Round(4D * AppState.ActiveFactor.Monto, 0), 4D}, {Valor("SELECT Precio1 FROM SAPROD WHERE CodProd = 'MIT03'"), Valor("SELECT Precio1Ex FROM ObnoLiaPrecioD WHERE CodProd = 'MIT03'")})

            ' Solo el precio en divisa cambia (4 sin impuesto): el precio local se guarda sin impuesto.
            Elegir(frm, "MIT01")
            Poner(frm, "diPrecio1Ex", 4.64, "ApplyFactorToItem")
            Assert.Equal(1, Guardar(frm, DialogResult.Yes))
            Assert.Equal(Decimal.Round(4D * AppState.ActiveFactor.Monto, 0), Valor("SELECT Precio1 FROM SAPROD WHERE CodProd = 'MIT01'"))
            Assert.Equal(140D, Valor("SELECT Precio2 FROM SAPROD WHERE CodProd = 'MIT01'"))
        Finally
            Cerrar(frm)
        End Try
    End Sub

    Private Function Abrir(Optional ByVal sUsuario As String = "admin", Optional ByVal bIVA As Boolean = False) As FrmMaestroItems
        Apoyo.Sesion(sUsuario)
        AppResources.Config.PreciosIncluyeIVA = bIVA
        ' Dos decimales en divisa, como los pone el usuario en la configuracion.
        AppResources.Config.Decimales = 2
        AppResources.Connection.Ejecutar(sqlPoner)
        Dim frm As New FrmMaestroItems()
        frm.Show()
        Return frm
    End Function

    Private Sub Cerrar(ByVal frm As FrmMaestroItems)
        frm.Dispose()
        AppResources.Connection.Ejecutar(sqlQuitar)
    End Sub

    ''' <summary>
    ''' Escribe el texto y pulsa "." en el modo pedido (F2 lo cambia); devuelve los codigos hallados.
    ''' </summary>
    Private Function Buscar(ByVal frm As FrmMaestroItems, ByVal sTexto As String, ByVal bBarras As Boolean) As String()
        Dim tx = Ctl(Of Control)(frm, "txProducto")
        If CBool(Campo(frm, "_barcodeSearch")) <> bBarras Then Evento(frm, "ProductKeyDown", tx, New KeyEventArgs(Keys.F2))
        tx.Text = sTexto
        Evento(frm, "ProductKeyDown", tx, New KeyEventArgs(Keys.OemPeriod))
        Return CType(Campo(frm, "_items"), List(Of cItems)).Select(Function(i) i.CodProd).ToArray()
    End Function

    Private Sub Elegir(ByVal frm As FrmMaestroItems, ByVal sCod As String)
        Dim dg = Ctl(Of DataGridView)(frm, "dgProductos")
        dg.CurrentCell = dg.Rows(Array.IndexOf(Buscar(frm, "pinza mitad", False), sCod)).Cells(0)
    End Sub

    ''' <summary>
    ''' Pone el valor en el campo y sale de el, como lo hace el usuario.
    ''' </summary>
    Private Sub Poner(ByVal frm As FrmMaestroItems, ByVal sCampo As String, ByVal dValor As Double, ByVal sAlSalir As String)
        Dim di = Ctl(Of DoubleInput)(frm, sCampo)
        di.Value = dValor
        Evento(frm, sAlSalir, di, EventArgs.Empty)
    End Sub

    Private Function Guardar(ByVal frm As FrmMaestroItems, ByVal respuesta As DialogResult) As Integer
        Return Apoyo.Responder(Sub() Evento(frm, "SavePrices", Ctl(Of Control)(frm, "btActualizarPrecios"), EventArgs.Empty), respuesta)
    End Function

    Private Function Valor(ByVal sql As String) As Decimal
        Return CDec(AppResources.Connection.Tabla(sql).Rows(0)(0))
    End Function
End Class
