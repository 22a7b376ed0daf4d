Imports Pricing

''' <summary>
''' La actualizacion del factor (pestana Factor) y el factor de un documento de compra. Las pruebas
''' usan sus propios productos (FT*) y documentos (FT-C*), y devuelven el factor de SACONF al final.
''' </summary>
Public Class FactorTests

    ''' <summary>
    ''' Takes the first column of the first row and converts it with CDec, so a query that returns
    ''' no row fails on Rows(0) instead of giving zero.
    ''' </summary>
    Private Shared Function Valor(ByVal sql As String) As Decimal
        Return CDec(AppResources.Connection.Tabla(sql).Rows(0)(0))
    End Function

    ''' <summary>
    ''' Returns the stored local Precio1 of one product through Valor. The code is placed inside the
    ''' quoted literal of the query.
    ''' </summary>
    Private Shared Function Precio1(ByVal sCod As String) As Decimal
        Return Valor("SELECT Precio1 FROM SAPROD WHERE CodProd = '" & sCod & "'")
    End Function

    ''' <summary>
    ''' Productos FT* con costos y precios locales 1: FTA1, FTB1 y FTC1 con valores en divisa
    ''' (costo 10, precios 12,34 / 11 / 10) y FTA2 sin ellos; dos compras de P001 con FTC1.
    ''' </summary>
    Private Shared Sub Preparar()
        ' Every table the tests touch is cleared of FT rows first, so each run starts from the
        ' same values whatever an earlier run left behind.
        Dim cn = AppResources.Connection
        ' Purchase lines in SAITEMCOM are deleted before their SACOMP headers.
        cn.Ejecutar("DELETE FROM SAPROD WHERE CodProd LIKE 'FT%'; DELETE FROM ObnoLiaPrecioD WHERE CodProd LIKE 'FT%'; DELETE FROM SAITEMCOM WHERE NumeroD LIKE 'FT-C%'; DELETE FROM SACOMP WHERE NumeroD LIKE 'FT-C%'")
        ' Each string is "code brand reference", split on spaces into {0}, {1} and {2}. FTA1 and
        ' FTA2 share brand FTA, and only FTC1 has a reference outside FTR-.
        For Each p In {"FTA1 FTA FTR-1", "FTB1 FTB FTR-2", "FTC1 FTC FTX-3", "FTA2 FTA FTR-4"}
            ' All local costs and prices start at 1, so any other value in a later assertion was
            ' written by the code under test.
            cn.Ejecutar(String.Format("INSERT INTO SAPROD (CodProd, Descrip, Marca, Refere, CodInst, Activo, EsServ, EsEnser, EsEmpaque, CantEmpaq, Unidad, DEsLote, Existen, ImpPorc, CostAnt, CostAct, CostPro, Precio1, Precio2, Precio3, PrecioU1, PrecioU2, PrecioU3) VALUES ('{0}', 'PRUEBA', '{1}', '{2}', 3, 1, 0, 0, 0, 0, '', 0, 1, 0, 1, 1, 1, 1, 1, 1, 0, 0, 0)", p.Split(" "c)))
        Next
        ' Only FTA1, FTB1 and FTC1 get currency values. The first test expects FTA2 to keep price
        ' 1 even though it shares brand FTA with FTA1.
        cn.Ejecutar("INSERT INTO ObnoLiaPrecioD (CodProd, CostAntEx, CostActEx, CostProEx, Precio1Ex, Precio2Ex, Precio3Ex, Precio1UEx, Precio2UEx, Precio3UEx, Existe, CodUsua, FactorItem) SELECT CodProd, 10, 10, 10, 12.34, 11, 10, 0, 0, 0, 1, 'admin', 1 FROM SAPROD WHERE CodProd IN ('FTA1', 'FTB1', 'FTC1')")
        ' Two documents from the same provider let the purchase test check that only the chosen
        ' one changes.
        cn.Ejecutar("INSERT INTO SACOMP (TipoCom, NumeroD, CodProv, CodUsua) VALUES ('COD_ENTRADA', 'FT-C1', 'P001', 'admin'), ('COD_ENTRADA', 'FT-C2', 'P001', 'admin')")
        ' FT-C1 holds FTC1 at cost 800 and price 1200, and FTB1 at cost 200 and price 400. FT-C2
        ' holds only FTC1.
        cn.Ejecutar("INSERT INTO SAITEMCOM (TipoCom, NumeroD, CodProv, NroLinea, CodItem, Descrip1, Cantidad, Costo, Precio1, Precio2, Precio3) VALUES ('COD_ENTRADA', 'FT-C1', 'P001', 1, 'FTC1', 'PRUEBA', 1, 800, 1200, 1120, 1040), ('COD_ENTRADA', 'FT-C1', 'P001', 2, 'FTB1', 'PRUEBA', 1, 200, 400, 360, 320), ('COD_ENTRADA', 'FT-C2', 'P001', 1, 'FTC1', 'PRUEBA', 1, 800, 1200, 1120, 1040)")
    End Sub

    <Fact>
    Public Sub Factor_ActualizaLaMarcaFiltradaConSuRedondeoYLoRegistra()
        Apoyo.Sesion()
        Preparar()
        ' The update writes SACONF.Factor, so the current value is kept for the Finally block.
        Dim dFactor As Decimal = DataAccess.getFactor().Monto
        Using frm As New FrmActualizarFactor()
            Try
                frm.Show()
                ' La lista de tasas se carga en segundo plano; el boton la vuelve a cargar.
                Dim esperar = Sub()
                                  ' Polls for at most 20 seconds, pumping messages so the
                                  ' background load can finish. At the deadline it returns without
                                  ' failing, and a slow load then shows up as later assertion
                                  ' failures.
                                  Dim hasta = Now.AddSeconds(20)
                                  Do Until frm.cbFactorOrigen.Enabled OrElse Now > hasta
                                      Application.DoEvents()
                                  Loop
                              End Sub
                esperar()
                frm.diFactor.Value = 50
                frm.txMarcasFactor.Text = "FTA"
                frm.cbRendodeo.SelectedValue = 5
                Ctl(Of CheckBox)(frm, "ckActualizarCostos").Checked = True
                Apoyo.Responder(Sub() Evento(frm, "btActualizarFactor_Click", Nothing, EventArgs.Empty), DialogResult.Yes)
                ' Waits again because the click reloads the rate list.
                esperar()

                ' 12,34 x 50 = 617, a la decena 620; los demas precios y el costo sin redondeo que cambiar.
                Assert.Equal({620D, 550D, 500D, 500D}, AppResources.Connection.Tabla("SELECT Precio1, Precio2, Precio3, CostAct FROM SAPROD WHERE CodProd = 'FTA1'").Rows(0).ItemArray.Select(Function(v) CDec(v)).ToArray())
                ' FTB1 and FTC1 fall outside the brand filter, and FTA2 has no currency values, so
                ' all three keep 1.
                Assert.Equal({1D, 1D, 1D}, {Precio1("FTB1"), Precio1("FTC1"), Precio1("FTA2")})
                Assert.Equal(50D, Valor("SELECT Factor FROM SACONF"))
                ' The first row of the log grid is expected to be the update just made.
                Assert.Equal(50D, CDec(frm.dgvFactorLog.Rows(0).Cells(2).Value))
                ' Ordering by Fecha descending picks the newest log entry, which records the brand
                ' filter that was used.
                Assert.Equal("FTA", AppResources.Connection.Tabla("SELECT Marca FROM ObnoLiaFactorLog ORDER BY Fecha DESC").Rows(0)(0))
            Finally
                ' InvariantCulture keeps a dot as the decimal separator in the SQL text, even
                ' under a culture that writes a comma.
                AppResources.Connection.Ejecutar("UPDATE SACONF SET Factor = " & dFactor.ToString(Globalization.CultureInfo.InvariantCulture))
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Factor_ListaConPorcentajeDiferenteDeYFactorCero()
        Apoyo.Sesion()
        Preparar()
        Dim dFactor As Decimal = DataAccess.getFactor().Monto
        ' Builds an update request that changes prices only; costs are not part of it.
        Dim af = Function(f As Decimal, sMarca As String, sRefere As String, bDif As Boolean) New cActFactor With {.dFactor = f, .sMarca = sMarca, .sRefere = sRefere, .bDiferenteMarca = bDif, .bActualizarPrecios = True}
        Try
            ' Varias marcas con %, sin distinguir mayusculas.
            Assert.False(DataAccess.putActualizarFactor(af(20, "fta% ftb%", "", False)).EsError)
            ' The patterns match case-insensitively, and one call updates several brands: 12.34 x
            ' 20 = 246.8 for FTA1 and FTB1, while FTC1 stays at 1.
            Assert.Equal({246.8D, 246.8D, 1D}, {Precio1("FTA1"), Precio1("FTB1"), Precio1("FTC1")})

            ' Referencias FTR-* de otra marca que FTA.
            Assert.False(DataAccess.putActualizarFactor(af(30, "FTA", "FTR-%", True)).EsError)
            ' FTR-% with bDiferenteMarca excludes brand FTA, leaving FTB1: 12.34 x 30 = 370.2.
            ' FTC1 is excluded by its FTX reference.
            Assert.Equal({246.8D, 370.2D, 1D}, {Precio1("FTA1"), Precio1("FTB1"), Precio1("FTC1")})

            ' Un factor 0 no cambia el factor ni los precios.
            Assert.False(DataAccess.putActualizarFactor(af(0, "FTC", "", False)).EsError)
            ' SACONF still holds 30 from the previous call.
            Assert.Equal(30D, Valor("SELECT Factor FROM SACONF"))
            Assert.Equal(1D, Precio1("FTC1"))
        Finally
            ' Restores the factor saved before the calls, written with a dot separator.
            AppResources.Connection.Ejecutar("UPDATE SACONF SET Factor = " & dFactor.ToString(Globalization.CultureInfo.InvariantCulture))
        End Try
    End Sub

    <Fact>
    Public Sub Compras_VistaPreviaAlFactorYAplicarReescribeSoloEseDocumento()
        Apoyo.Sesion()
        Preparar()
        ' Makes the grid strings use the same "0.00" format as the expected values.
        AppState.AmountFormat = "0.00"
        Using frm As New FrmActFactorTransaccion()
            frm.Show()
            frm.txCodProv.Text = "P001"
            Evento(frm, "txCodProv_KeyDown", frm.txCodProv, New KeyEventArgs(Keys.F1))
            frm.diFactor.Value = 40
            ' A document number that does not exist gives an empty preview and leaves the update
            ' button disabled.
            frm.txNumeroD.Text = "FT-NADA"
            Evento(frm, "ViewButton_Click", Nothing, EventArgs.Empty)
            Assert.Empty(CType(frm.dgvSaitem.DataSource, List(Of cSAITEMCOM)))
            Assert.False(frm.btActualizar.Enabled)

            frm.txNumeroD.Text = "FT-C1"
            Evento(frm, "ViewButton_Click", Nothing, EventArgs.Empty)
            Dim l = CType(frm.dgvSaitem.DataSource, List(Of cSAITEMCOM))
            ' Lines come back in NroLinea order.
            Assert.Equal({"FTC1", "FTB1"}, l.Select(Function(c) c.CodItem))
            ' The cost cell shows the local value, a new line, then the currency value: 800 / 40 =
            ' 20. For FTB1, 400 / 40 = 10.
            Assert.EndsWith(Environment.NewLine & 20D.ToString("0.00"), l(0).sCosto)
            Assert.EndsWith(Environment.NewLine & 10D.ToString("0.00"), l(1).sPrecio1)
            Assert.True(frm.btActualizar.Enabled)

            Apoyo.Responder(Sub() Evento(frm, "btActualizar_Click", Nothing, EventArgs.Empty), DialogResult.Yes)
            ' Las lineas pasan a divisa al factor del documento (40) y vuelven al factor vigente.
            Dim m As Decimal = CType(Campo(frm, "oFactor"), cFactor).Monto
            ' FTC1 cost 800 / 40 = 20 becomes 20 x m, and its price 1200 / 40 = 30 becomes 30 x m.
            ' FTB1 cost 200 / 40 = 5 becomes 5 x m.
            Assert.Equal({20 * m, 30 * m, 5 * m}, {Valor("SELECT Costo FROM SAITEMCOM WHERE NumeroD = 'FT-C1' AND NroLinea = 1"), Valor("SELECT Precio1 FROM SAITEMCOM WHERE NumeroD = 'FT-C1' AND NroLinea = 1"), Valor("SELECT Costo FROM SAITEMCOM WHERE NumeroD = 'FT-C1' AND NroLinea = 2")})
            ' FT-C2 holds the same item but is left at 800.
            Assert.Equal(800D, Valor("SELECT Costo FROM SAITEMCOM WHERE NumeroD = 'FT-C2'"))
            ' The product takes the rewritten cost and price, its currency price becomes 30, and
            ' the document header records factor 40.
            Assert.Equal({20 * m, 30 * m, 30D, 40D}, {Valor("SELECT CostPro FROM SAPROD WHERE CodProd = 'FTC1'"), Precio1("FTC1"), Valor("SELECT Precio1Ex FROM ObnoLiaPrecioD WHERE CodProd = 'FTC1'"), Valor("SELECT Factor FROM SACOMP WHERE NumeroD = 'FT-C1'")})
            Assert.Equal(0D, Valor("SELECT COUNT(*) FROM SACOMP WHERE CodUsua = '#FACTOR'"))

            ' Otro tipo de transaccion descarta la vista previa y desactiva la actualizacion.
            frm.cbTransaccion.SelectedIndex = 1
            Assert.Empty(CType(frm.dgvSaitem.DataSource, List(Of cSAITEMCOM)))
            Assert.False(frm.btActualizar.Enabled)
        End Using
    End Sub
End Class
