Imports TalteRex
Imports TalteRex.Time
Imports TalteRex.Extensiones
Imports TalteRex.UTIL
Imports TalteRex.Sistema
Imports TalteRex.SQL
Imports TalteRex.TXT
Imports TalteRex.SQL.Server.UTIL
Imports TalteRex.Funciones
Imports TalteRex.CFG
Imports Pricing


''' <summary>
''' Shared-only gateway between the forms and the database. Nearly every method fills a
''' String.Format template, stores the text in the shared AppState.SqlText, and hands it to
''' AppResources.Connection through Listas, Objeto, Tabla, Ejecutar or Transaccion. Because
''' AppState.SqlText is overwritten or appended by each call, it holds only the most recent
''' statement, and concurrent calls would interleave it. Text values go through textoSql and numbers
''' through stNFI before they reach a template.
''' </summary>
Public Class DataAccess
    ''' <summary>
    ''' One shared Txt instance serves every TXTLog call in this class: the timing line in getItems
    ''' and the progress lines written during schema setup.
    ''' </summary>
    Private Shared oTxt As New Txt

    ''' <summary>
    ''' Loads the lines of one purchase document and returns them with display strings. Each string
    ''' field holds two lines: the stored amount through stNum, then that amount divided by dFactor.
    ''' The quotient is rounded to Config.Decimales with banker's rounding and formatted with
    ''' AmountFormat. For example, Costo 100, dFactor 8 and 2 decimals gives a second line of 12.50.
    ''' A dFactor of 0 makes the Decimal division throw DivideByZeroException.
    ''' </summary>
    Public Shared Function getSAITEMCOM(ByVal sTipoCom As String, ByVal sCodProv As String, ByVal sNumeroD As String, ByVal dFactor As Decimal, ByVal bVerificarPrecios As Boolean) As List(Of cSAITEMCOM)
        ' The newline separates the two values inside one string field.
        Dim sCambio As String = Environment.NewLine

        ' The template's placeholders are filled in the order provider, document type, document
        ' number, not in the parameter order.
        AppState.SqlText = String.Format(sqlSelectSAITEMCOM, textoSql(sCodProv), textoSql(sTipoCom), textoSql(sNumeroD))
        ' Revision is reset to an empty string. Costo and Precio1 to Precio3 are copied unchanged
        ' so putActCompras can later recompute from the raw stored values instead of the formatted
        ' text.
        Dim lCompras As List(Of cSAITEMCOM) = (From c In AppResources.Connection.Listas(Of cSAITEMCOM)(AppState.SqlText)
                                               Select New cSAITEMCOM With {.CodItem = c.CodItem, .Descrip1 = c.Descrip1,
                                                                           .sCosto = stNum(c.Costo) + sCambio + Decimal.Round(c.Costo / dFactor, AppResources.Config.Decimales, MidpointRounding.ToEven).ToString(AppState.AmountFormat),
                                                                           .sPrecio1 = stNum(c.Precio1) + sCambio + Decimal.Round(c.Precio1 / dFactor, AppResources.Config.Decimales, MidpointRounding.ToEven).ToString(AppState.AmountFormat),
                                                                           .sPrecio2 = stNum(c.Precio2) + sCambio + Decimal.Round(c.Precio2 / dFactor, AppResources.Config.Decimales, MidpointRounding.ToEven).ToString(AppState.AmountFormat),
                                                                           .sPrecio3 = stNum(c.Precio3) + sCambio + Decimal.Round(c.Precio3 / dFactor, AppResources.Config.Decimales, MidpointRounding.ToEven).ToString(AppState.AmountFormat),
                                                                           .Revision = "", .Costo = c.Costo, .Precio1 = c.Precio1, .Precio2 = c.Precio2, .Precio3 = c.Precio3}).ToList


        Return lCompras
    End Function
    ''' <summary>
    ''' Builds one SQL batch for a purchase document and sends it in a single Transaccion call. The
    ''' batch starts with one update carrying dFactorTran, adds one insert block per item, and ends
    ''' with the sqlUpdSACOMPT statement. An empty lItem still sends the opening update and the
    ''' closing update.
    ''' </summary>
    Public Shared Function putActCompras(ByVal sTipoCom As String, ByVal sCodProv As String, ByVal sNumeroD As String, ByVal dFactorTran As Decimal, ByVal dFactorAct As Decimal, ByVal lItem As List(Of cSAITEMCOM)) As cRespTran

        AppState.SqlText = String.Format(sqlUdpSAITEMCOM, stNFI(dFactorTran), textoSql(sCodProv), textoSql(sTipoCom), textoSql(sNumeroD))
        For Each itm As cSAITEMCOM In lItem
            ' Each amount is first divided by the document's factor and rounded to
            ' Config.Decimales, then multiplied by dFactorAct. With Costo 200, dFactorTran 10,
            ' dFactorAct 12 and 2 decimals, dCosto is 20.00 and the value written at the new
            ' factor is 240.00. Precio1, Precio2 and Precio3 feed dCostAnt, dCostAct and dCostPro
            ' respectively.
            Dim dCosto As Decimal = Decimal.Round(itm.Costo / dFactorTran, AppResources.Config.Decimales, MidpointRounding.ToEven)
            Dim dCostAnt As Decimal = Decimal.Round(itm.Precio1 / dFactorTran, AppResources.Config.Decimales, MidpointRounding.ToEven)
            Dim dCostAct As Decimal = Decimal.Round(itm.Precio2 / dFactorTran, AppResources.Config.Decimales, MidpointRounding.ToEven)
            Dim dCostPro As Decimal = Decimal.Round(itm.Precio3 / dFactorTran, AppResources.Config.Decimales, MidpointRounding.ToEven)

            ' The template takes 24 positional arguments: indexes 0-5 are the six amounts at
            ' dFactorAct, 6-8 the item code, 9-14 the divided amounts, 15 the user, 16-21 the
            ' divided amounts again, 22 the user and 23 the code. Any edit to sqlInsertSAITEMCOM
            ' must keep this order.
            AppState.SqlText &= String.Format(sqlInsertSAITEMCOM, stNFI(dCosto * dFactorAct), stNFI(dCosto * dFactorAct), stNFI(dCosto * dFactorAct),
                                 stNFI(dCostAnt * dFactorAct), stNFI(dCostAct * dFactorAct), stNFI(dCostPro * dFactorAct),
                                 itm.CodItem, itm.CodItem, itm.CodItem,
                                 stNFI(dCosto), stNFI(dCosto), stNFI(dCosto),
                                 stNFI(dCostAnt), stNFI(dCostAct), stNFI(dCostPro),
                                 AppResources.CurrentUser.CodUsua,
                                 stNFI(dCosto), stNFI(dCosto), stNFI(dCosto),
                                 stNFI(dCostAnt), stNFI(dCostAct), stNFI(dCostPro),
                                 AppResources.CurrentUser.CodUsua, itm.CodItem)

        Next


        ' Appended after every item block, so it runs last within the transaction.
        AppState.SqlText &= String.Format(sqlUpdSACOMPT, AppResources.CurrentUser.CodUsua)

        Return AppResources.Connection.Transaccion(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Returns True only when both the trigger and the procedure exist. The non-short-circuit And
    ''' means both existence checks always run.
    ''' </summary>
    Public Shared Function actActualizarCompras() As Boolean
        Return AppResources.Connection.ExisteTrigger(sqlTriggerSACOMPT) And AppResources.Connection.ExisteProcedure(sqlProcedureSAITEMCOM)
    End Function
    ''' <summary>
    ''' Rebuilds the purchase trigger and procedure. It first drops both. If getActivoTablaAdicional
    ''' returns 1, it adds a new column through putCrearSacompDivisa. When that fails, it shows a
    ''' critical message and skips recreation, so the method returns False. Otherwise it creates the
    ''' trigger and the procedure against the current column name. sqlActualizarComprasFin always
    ''' runs, but only the trigger and procedure results decide the return value.
    ''' </summary>
    Public Shared Function putActualizarCompras() As Boolean

        Dim bSQLColumn As Object = dropActualizarCompras()
        Dim bCrearDivisa As Boolean = True
        Dim bSQLDivisaTrigger As Boolean = False
        Dim bSQLDivisaProcedere As Boolean = False

        ' A lookup result of exactly 1 is the case that creates a column before the trigger and
        ' procedure are written.
        Dim iCols As Integer = getActivoTablaAdicional(sSACOMPT, sADI1)
        Dim sTabla As String
        If iCols = 1 Then
            Dim orespTran As cRespTran = putCrearSacompDivisa()
            If orespTran.EsError Then
                Dim oResp As MsgBoxResult = MsgBox(String.Format(msSacompDivi, orespTran.ErrorMsg), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, msTitulo)
                bCrearDivisa = False
            End If
        End If

        If bCrearDivisa = True Then
            ' The index is read again after a possible column creation, so sTabla is formatted
            ' with the newly added index rather than the stale value 1.
            iCols = getActivoTablaAdicional(sSACOMPT, sADI1)
            sTabla = String.Format(psSACONT, iCols)
            Dim sqlTrigger As String = String.Format(sqlTriggrerDiviCompras, sTabla)
            bSQLDivisaTrigger = AppResources.Connection.Ejecutar(sqlTrigger)
            ' The same table name fills all three placeholders of the procedure template.
            Dim sqlProcedure As String = String.Format(sqlProcedureDiviSAITEMCOM, sTabla, sTabla, sTabla)
            bSQLDivisaProcedere = AppResources.Connection.Ejecutar(sqlProcedure)
        End If

        ' Runs whether or not the column step succeeded. Its result is stored but does not change
        ' the return value.
        AppState.SqlText = sqlActualizarComprasFin
        Dim bRegresar As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
        Return bSQLDivisaTrigger And bSQLDivisaProcedere

    End Function
    ''' <summary>
    ''' Removes the purchase trigger and then the procedure. Both results are ignored, and the
    ''' method returns True boxed as Object in every case.
    ''' </summary>
    Public Shared Function dropActualizarCompras() As Object
        AppResources.Connection.EliminarTrigger(sqlTriggerSACOMPT)
        Dim b As Boolean = AppResources.Connection.EliminarProcedure(sqlProcedureSAITEMCOM)


        Return True

    End Function
    ''' <summary>
    ''' Saves the configuration object through the connection's generic configuration writer and
    ''' passes its result back unchanged.
    ''' </summary>
    Public Shared Function putConfiguracion(ByVal oACOnfig As cConfig) As Object
        Return AppResources.Connection.putConfiguracion(Of cConfig)(oACOnfig)
    End Function
    ''' <summary>
    ''' putActualizarFactor uses this check to decide whether to append the extra POS price update.
    ''' </summary>
    Public Shared Function getExisteSimplitPOS() As Boolean
        Return AppResources.Connection.ExisteTabla("ObnoLiaSimplitPOS")
    End Function
    ''' <summary>
    ''' Drops the function first so the create statement does not collide with an earlier
    ''' definition. The decimal count is formatted into the create script, and only the create
    ''' result is returned.
    ''' </summary>
    Public Shared Function putfnMeldeVikDecimales(ByVal bNroDecimales As Integer) As Boolean
        Dim b As Boolean = AppResources.Connection.EliminarFunction(sqlfnMeldeVikDecimales)
        AppState.SqlText = String.Format(sqlCreatefnMeldeVikDecimales, bNroDecimales)

        Return AppResources.Connection.Ejecutar(AppState.SqlText)
    End Function
    ''' <summary>
    ''' The instance list also feeds the join in getItems when oBP.Factor is -1.
    ''' </summary>
    Public Shared Function getInstancias() As List(Of cInstancias)
        AppState.SqlText = sqlSelectInstancias
        Return AppResources.Connection.Listas(Of cInstancias)(AppState.SqlText)
    End Function
    Public Shared Function getSACONF() As cSACONF
        AppState.SqlText = sqlSelectSACONF
        Return AppResources.Connection.Objeto(Of cSACONF)(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Looks up one location by code. The code has its quotes doubled before it is inserted.
    ''' </summary>
    Public Shared Function getSADEPO(ByVal sCodUbic As String) As cItemGenerico
        AppState.SqlText = String.Format(sqlSelectSADEPO, textoSql(sCodUbic))
        Return AppResources.Connection.Objeto(Of cItemGenerico)(AppState.SqlText)
    End Function
    Public Shared Function getSAPROV(ByVal sCodProv As String) As cSAPROV
        AppState.SqlText = String.Format(sqlSelectSAPROV, textoSql(sCodProv))
        Return AppResources.Connection.Objeto(Of cSAPROV)(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Searches providers. The text is escaped, every mChar20 is replaced by mChar0x20, and the
    ''' result fills four placeholders. The mssSQLNoMostrarInactivos clause is added only for an
    ''' empty search; any non-empty text omits it. sBus must not be Nothing, because its Length is
    ''' read directly.
    ''' </summary>
    Public Shared Function getLSAPROV(ByVal sBus As String) As List(Of cSAPROV)
        Dim sBus1 As String = textoSql(sBus).Replace(mChar20, mChar0x20)
        Dim sInactivos As String = If(sBus.Length = 0, mssSQLNoMostrarInactivos, "")
        AppState.SqlText = String.Format(sqlLikeLSAPROV, sInactivos, sBus1, sBus1, sBus1, sBus1)
        Return AppResources.Connection.Listas(Of cSAPROV)(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Returns the first cell of the first row as an Integer. If the query returns no rows,
    ''' ElementAtOrDefault yields Nothing and reading Item throws. A DBNull cell makes CInt throw.
    ''' </summary>
    Public Shared Function getActivoTablaAdicional(ByVal sTablaSA As String, ByVal sNombreGrp As String) As Integer
        AppState.SqlText = String.Format(sqlSelectTablaAct, sTablaSA, sNombreGrp)
        Return CInt(AppResources.Connection.Tabla(AppState.SqlText).AsEnumerable.ElementAtOrDefault(0).Item(0))
    End Function
    ''' <summary>
    ''' Uses the same first-cell pattern as getActivoTablaAdicional, so the same no-row and DBNull
    ''' rules apply. The result is used as the index of a column that has not been created yet.
    ''' </summary>
    Public Shared Function getProximaTabla(ByVal sTabla As String) As Integer
        AppState.SqlText = String.Format(sqlSelectProximaCols, sTabla)
        Return CInt(AppResources.Connection.Tabla(AppState.SqlText).AsEnumerable.ElementAtOrDefault(0).Item(0))
    End Function
    ''' <summary>
    ''' Ensures the column and rebuilds the view named from it. When the active index is 1, it asks
    ''' for the next index, adds that column in a transaction, and switches sTabla to the new index.
    ''' ortslt starts as a non-error, so when no column was needed the view is still recreated. A
    ''' failed column transaction returns False without creating the view.
    ''' </summary>
    Public Shared Function putCrearDivisaAnual() As Object
        Dim iCols As Integer = getActivoTablaAdicional(sSACONT, sADI1)
        Dim sTabla As String = String.Format(psSACONT, iCols)
        Dim ortslt As New cRespTran With {.EsError = False}

        If iCols = 1 Then
            iCols = getProximaTabla(sSACONT)
            AppState.SqlText = String.Format(sqlAddColumna, iCols)
            ortslt = AppResources.Connection.Transaccion(AppState.SqlText)
            sTabla = String.Format(psSACONT, iCols)
        End If


        ' The formatted drop text itself is passed both to EliminarVista and into the create
        ' template below.
        Dim sBorraVista As String = String.Format(sqlDropddViewSACONT, sTabla)
        Dim b As Boolean = AppResources.Connection.EliminarVista(sBorraVista)
        If ortslt.EsError = False Then
            AppState.SqlText = String.Format(sqlCreatDivAddColumn, sBorraVista)
            Return AppResources.Connection.Ejecutar(AppState.SqlText)
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Drops the view for the current index, ignoring the result, then executes sqlDivAddColumn
    ''' with that index and returns only that result.
    ''' </summary>
    Public Shared Function putEliminarDivisaAnual() As Boolean
        Dim iCols As Integer = getActivoTablaAdicional(sSACONT, sADI1)
        Dim sTabla As String = String.Format(psSACONT, iCols)
        Dim iResult As Boolean = AppResources.Connection.EliminarVista(String.Format(sqlDropddViewSACONT, sTabla))
        AppState.SqlText = String.Format(sqlDivAddColumn, iCols)
        Return AppResources.Connection.Ejecutar(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Returns the local factor, plus a second entry from the remote rate service when it can be
    ''' read. The factor is read outside the Try, so a database failure still propagates. Any
    ''' exception from the remote read leaves a one-entry list, so callers receive either one or two
    ''' entries.
    ''' </summary>
    Public Shared Function getDolarToday() As List(Of cDolar)
        Dim dFactor As Decimal = getFactor.Monto

        Try
            Dim oUSD As cUSD = Url.Objeto(Of cDOLARTODAY)(URLDolartToday).USD
            Return New List(Of cDolar) From {New cDolar With {.Tipo = "FACTOR", .Valor = dFactor}, New cDolar With {.Tipo = "DIVISA SENIAT", .Valor = oUSD.sicad2}}
        Catch ex As Exception
            Return New List(Of cDolar) From {New cDolar With {.Tipo = "FACTOR", .Valor = dFactor}}
        End Try

    End Function


    ''' <summary>
    ''' Builds and runs one transaction that changes the factor and reprices items. It assembles
    ''' optional filter fragments for instance, brand and reference. It starts with the factor
    ''' update, adds catalog-wide or POS statements in the broad case, and adds cost and price
    ''' statements only for a positive factor. It always ends with a log insert. The caller's oAF
    ''' may be modified along the way.
    ''' </summary>
    Public Shared Function putActualizarFactor(ByVal oAF As cActFactor) As cRespTran
        Dim sGUID As String = Guid.NewGuid.ToString()

        Dim sWhereInst As String = ""
        Dim sCodInst As String = ""
        ' An instance adds both a join fragment and an ordering-key filter. With no instance, both
        ' fragments stay empty and the templates below get blank placeholders.
        If Not oAF.oInstancia Is Nothing Then
            sWhereInst = String.Format(sqlClaveEscCostDef, oAF.oInstancia.ORDERBYFIELD, oAF.oInstancia.ORDERBYFIELD)
            sCodInst = sqlJoinTDI
        End If

        Dim sMarcaCompMarc As String = ""
        ' Text without % becomes a single LIKE or NOT LIKE pattern. Text containing % goes through
        ' revisarPorcentajes to become an IN or NOT IN list. bDiferenteMarca chooses the negated
        ' form in both cases.
        If oAF.sMarca.Length > 0 Then
            If oAF.sMarca.Contains("%") = False Then
                sMarcaCompMarc = String.Format(sqlLikeMarcRef, If(oAF.bDiferenteMarca, sqlNotLike, sqlLike), textoSql(oAF.sMarca.Trim))
            Else
                Dim sMarca As String = revisarPorcentajes(oAF.sMarca)
                sMarcaCompMarc = String.Format(sqlINMarcRef, If(oAF.bDiferenteMarca, sqlNotIN, sqlIN), sMarca)
            End If

        End If
        ' Debug.Print writes only in builds with the DEBUG constant, so it has no effect on the
        ' release batch.
        Debug.Print(sMarcaCompMarc)
        Dim sRefeCompRefe As String = ""
        If oAF.sRefere.Length > 0 Then
            If oAF.sRefere.Contains("%") = False Then
                sRefeCompRefe = String.Format(sqlLikeRefFact, If(oAF.bDiferenteRefere, sqlNotLike, sqlLike), textoSql(oAF.sRefere.Trim))
            Else
                Dim sRefere As String = revisarPorcentajes(oAF.sRefere)
                sRefeCompRefe = String.Format(sqlINRefFact, If(oAF.bDiferenteRefere, sqlNotIN, sqlIN), sRefere)
            End If
        End If
        Debug.Print(sRefeCompRefe)


        ' The IVA flag is written as 1 or 0 because the Boolean is turned into an integer before
        ' formatting.
        AppState.SqlText = String.Format(sqlUpdFACTOR, stNFI(oAF.dFactor), oAF.iRedondeo, If(oAF.bPrecioIVA, 1, 0))

        ' VB's And binds tighter than Or. Each of brand and reference must therefore be either
        ' empty and not negated, or non-empty and negated, and no instance may be set. For
        ' example, brand "ABC" with bDiferenteMarca True and an empty reference qualifies. Brand
        ' "ABC" without negation does not.
        If (oAF.sMarca.Length = 0 And oAF.bDiferenteMarca = False Or oAF.sMarca.Length > 0 And oAF.bDiferenteMarca) And (oAF.sRefere.Length = 0 And oAF.bDiferenteRefere = False Or oAF.sRefere.Length > 0 And oAF.bDiferenteRefere) And oAF.oInstancia Is Nothing Then
            If oAF.bSoloSimpliPOS = True Then
                AppState.SqlText &= sqlUpdatePOS
            Else
                ' Overwrites the caller's oAF. The join and where fragments were already built
                ' above, so these values affect only the log insert at the end.
                oAF.sMarca = sAll
                oAF.oInstancia = New cInstancias
                oAF.sRefere = ""
            End If

            If getExisteSimplitPOS() Then
                AppState.SqlText &= sqlUpdPrecPos
            End If

        End If

        ' A factor of zero or less skips every cost and price statement, but the factor update and
        ' the log insert still run.
        If oAF.dFactor > 0 Then
            If oAF.bActualizarCostos Or oAF.bActualizarPrecios Then
                ' Written once when either costs or prices change, so one GUID groups this batch's
                ' changes.
                AppState.SqlText &= String.Format(sqlCAMBIOFACT, sGUID, AppResources.CurrentUser.CodUsua, sCodInst, sMarcaCompMarc, sRefeCompRefe, sWhereInst)
            End If

            If oAF.bActualizarCostos Then
                AppState.SqlText &= String.Format(sqlWhereCostFact, sCodInst, sMarcaCompMarc, sRefeCompRefe, sWhereInst)
                ' The extra cost statement is added only when neither brand nor reference filters
                ' are present.
                If sMarcaCompMarc.Length = 0 And sRefeCompRefe.Length = 0 Then
                    AppState.SqlText &= String.Format(sqlWhereCostFactSA, sCodInst, sWhereInst)
                End If

                If oAF.bActualizarLotes = True Then
                    AppState.SqlText &= String.Format(sqlCostLotFact, sCodInst, sMarcaCompMarc, sRefeCompRefe, sWhereInst)
                End If
            End If

            If oAF.bActualizarPrecios Then

                ' Both price templates receive the same four fragments, in the same order as the
                ' cost statements.
                AppState.SqlText &= String.Format(sqlWherePreciFactEx, sCodInst, sMarcaCompMarc, sRefeCompRefe, sWhereInst)

                AppState.SqlText &= String.Format(sqlWherePreciFact, sCodInst, sMarcaCompMarc, sRefeCompRefe, sWhereInst)
                If sMarcaCompMarc.Length = 0 And sRefeCompRefe.Length = 0 Then
                    AppState.SqlText &= String.Format(sqlWherePreciFactEx4SA, sCodInst, sWhereInst)
                End If
                If oAF.bActualizarLotes = True Then
                    AppState.SqlText &= String.Format(sqlPrecLotFact, sCodInst, sMarcaCompMarc, sRefeCompRefe, sWhereInst)
                End If

            End If
        End If

        ' When oInstancia is Nothing, the null-conditional yields Nothing, which String.Format
        ' renders as an empty string.
        AppState.SqlText &= String.Format(sqlInsertFACTORT, AppResources.CurrentUser.CodUsua, textoSql(oAF.sMarca), textoSql(oAF.sRefere), oAF.oInstancia?.ORDERBYFIELD)

        ' All appended statements run in one Transaccion call, and its cRespTran is returned to
        ' the caller.
        Return AppResources.Connection.Transaccion(AppState.SqlText)
    End Function
    Public Shared Function getFactor() As cFactor
        AppState.SqlText = sqlSelectFACTOR
        Return AppResources.Connection.Objeto(Of cFactor)(AppState.SqlText)
    End Function

    ''' <summary>
    ''' Splits the text on the first character of mChar20 and skips blank pieces. It escapes and
    ''' trims each remaining piece, formats it through sqlPorcentaje, and concatenates the results.
    ''' Mid then drops the first four characters of the whole string. For a 20-character
    ''' concatenation, characters 5 to 20 are returned.
    ''' </summary>
    Private Shared Function revisarPorcentajes(ByVal s As String) As String
        Dim sValores As String = ""
        Dim aPatrones As String() = s.Split(CType(mChar20, Char))
        For i As Integer = 0 To aPatrones.Length - 1
            Dim sTemp As String = aPatrones(i)
            If sTemp.Trim.Length > 0 Then
                sValores &= String.Format(sqlPorcentaje, textoSql(sTemp.Trim))
            End If
        Next
        Return Mid(sValores, 5, sValores.Length - 4)
    End Function
    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil. Nothing is returned as Nothing, which String.Format renders as an
    ''' empty string.
    ''' </summary>
    Private Shared Function textoSql(ByVal s As String) As String
        If s Is Nothing Then Return s
        Return s.Replace("'", "''")
    End Function
    Public Shared Function getConfiguracion() As cConfig
        Return AppResources.Connection.getConfiguracion(Of cConfig)()
    End Function
    ''' <summary>
    ''' Uses the same first-cell read as getActivoTablaAdicional, so an empty result or a DBNull
    ''' cell throws.
    ''' </summary>
    Public Shared Function getInstaciasLotes() As Integer
        AppState.SqlText = sqlSelectTahlotCont
        Return CInt(AppResources.Connection.Tabla(AppState.SqlText).AsEnumerable.ElementAtOrDefault(0).Item(0))
    End Function
    ''' <summary>
    ''' Builds the item grid query from 25 fragments placed positionally into sqlSelectSAPRODGRID,
    ''' where an empty fragment leaves its clause out. Later blocks can overwrite fragments set by
    ''' earlier ones: search text replaces the Excel price source, a barcode replaces the search
    ''' text, a location changes the existence filter, and document filters clear the existence and
    ''' inactive filters. The time taken is logged in whole seconds.
    ''' </summary>
    Public Shared Function getItems(ByVal oBP As cBuscarItems) As List(Of cItems)
        Dim dStart As Date = Now
        Dim sqlConfigPrec As String = ""
        Dim sqlConfigToma As String = ""
        Dim sOrdenCom As String = ""
        Dim sqlOrder As String = sqlOrderByItems
        If oBP.Excel = True Then
            ' The Excel window ends at iRowsExcel times RowsMult and spans iRowsExcel rows. With
            ' 500 rows and a multiplier of 3, rows 1001 to 1500 are requested. The product must
            ' fit in Int16, or the conversion overflows.
            Dim iTop As Int16 = iRowsExcel * oBP.RowsMult
            sqlConfigPrec = sqlPrecioEX
            sqlOrder = String.Format(sqlOrderByItemsExcel, If(oBP.OrdenCodigo, sOrdenCodigo, sOrdenDescrip))
            sOrdenCom = String.Format(sqlConfigOrden, iTop - (iRowsExcel - 1), iTop)
        End If

        Dim sqlSinMov As String = ""
        If oBP.MesesSinMovimientos > 0 Then
            sqlSinMov = String.Format(sqlExisteSinMov, oBP.MesesSinMovimientos)
        End If

        Dim sqlVendMeses As String = ""
        If oBP.VendidosUltimosMeses > 0 Then
            sqlVendMeses = String.Format(sqlSelectFILTER, oBP.VendidosUltimosMeses)
        End If

        Dim sqlCompMeses As String = ""
        If oBP.CompradosUltimosMeses > 0 Then
            sqlCompMeses = String.Format(sqlSelectFILTERSACOMP, oBP.CompradosUltimosMeses)
        End If

        Dim sqlNoCompMeses As String = ""
        If oBP.NoCompradosUltimosMeses > 0 Then
            sqlNoCompMeses = String.Format(sqlSelectFILTERSACOMPNoIN, oBP.NoCompradosUltimosMeses)
        End If
        Dim sqlTodo As String = ""

        If oBP.Todo.Length > 0 Then
            ' Search text also forces the mssSQLFROMPISA price source, even in Excel mode.
            sqlConfigPrec = mssSQLFROMPISA
            Dim sTodo As String = textoSql(oBP.Todo).Replace(mChar20, mChar0x20)
            sqlTodo = String.Format(sqlTodoStr, sTodo, sTodo, sTodo, sTodo)
        End If
        Dim sqlCodBar As String = ""
        If oBP.CodBar.Length > 0 Then
            sqlCodBar = sqlCodBar5
            ' The barcode overwrites sqlTodo, so when both are given the barcode filter wins.
            sqlTodo = String.Format(sqlCodBarra, textoSql(oBP.CodBar).Replace(mChar20, mChar0x20))
        End If

        Dim sqlOrderIn As String = ""
        Dim sOrdenInst As String = ""
        If IsNothing(oBP.Inst) = False Then
            sOrdenInst = If(Not IsNothing(oBP.Inst), String.Format(sqlClaveEscCostDef, oBP.Inst.ORDERBYFIELD, oBP.Inst.ORDERBYFIELD), "")
            sqlOrderIn = sqlJoinTDI
        End If

        Dim sqlCodProd As String = If(oBP.Codigo.Length > 0, String.Format(sqlCodProdu, textoSql(oBP.Codigo)), "")
        Dim sqlSolExis As String = If(oBP.Existencia, sqlExiste, "")
        Dim sqlSinDiver As String = If(oBP.SinInformacionDiv, sqlSinMonto, "")
        ' Brand and reference fall back to sNullField instead of an empty string when blank.
        Dim sqlMarca As String = If(oBP.Marca.Length > 0, String.Format(sqlLikeMarca, textoSql(oBP.Marca).Replace(mChar20, mChar0x20)), sNullField)
        Dim sqlRefere As String = If(oBP.Refere.Length > 0, String.Format(sqlLikeRefere, textoSql(oBP.Refere).Replace(mChar20, mChar0x20)), sNullField)

        ' These three filters come from the stored configuration, not from the search object.
        Dim sqlInactivos As String = If(AppResources.Config.VerInactivos = False, sqlNoInactivos, "")
        Dim sqlEnseres As String = If(AppResources.Config.VerEnseres = False, sqlEnseresNo, "")
        Dim sqlServicio As String = If(AppResources.Config.OcultarServicios, sqlTipoServio, "")

        Dim sqlUbiItem As String = ""
        Dim sqlCodUbicPro As String = ""
        If oBP.CodUbic.Length > 0 Then
            sqlUbiItem = sqlSAPROD4CODUB
            sqlCodUbicPro = String.Format(sqlwhereCodUbic, textoSql(oBP.CodUbic))
            ' With a location, the existence filter switches to its location-specific form.
            sqlSolExis = If(oBP.Existencia, sqlExist4CODUB, "")

        End If

        Dim sqlCompra As String = ""
        Dim sqlCodProvee As String = ""
        Dim sFechaHastaCom As String = ""

        ' Applies when a provider or document number is given and the type is neither FAC nor DFA.
        ' Existence and inactive filters are dropped so every item in the document appears.
        If oBP.CodProv.Length + oBP.NumeroD.Length > 0 And (oBP.TipoTran <> "FAC" = True And oBP.TipoTran <> "DFA" = True) Then
            sqlCompra = String.Format(sqlForCompra, textoSql(oBP.TipoTran))
            sqlCodProvee = If(oBP.CodProv.Length = 0, "", String.Format(sqlProveedor, textoSql(oBP.CodProv)))
            sFechaHastaCom = If(oBP.NumeroD.Length = 0, "", String.Format(sqlForFecha, textoSql(oBP.NumeroD)))
            sqlSolExis = ""
            sqlInactivos = ""
        End If

        ' Runs after the block above and overrides sqlCompra for any document number whose type
        ' differs from sNOTIPTRANSC, including FAC and DFA.
        If oBP.NumeroD.Length > 0 And oBP.TipoTran <> sNOTIPTRANSC = True Then
            sqlCompra = sqlForCompraE
            sFechaHastaCom = If(oBP.NumeroD.Length = 0, "", String.Format(sqlForFecha, textoSql(oBP.NumeroD)))
            sqlSolExis = ""
            sqlInactivos = ""
        End If


        AppState.SqlText = String.Format(sqlSelectSAPRODGRID, sqlConfigPrec, sqlOrder, sqlOrderIn, sqlCodBar, sqlUbiItem, sqlCompra, sOrdenInst, sqlCodProd, sqlSolExis, sqlMarca, sqlRefere,
                                               sqlInactivos, sqlEnseres, sqlServicio, sqlTodo, sqlSinMov, sqlVendMeses, sqlCompMeses, sqlNoCompMeses, sqlCodUbicPro, sqlCodProvee, sFechaHastaCom, sqlSinDiver, sqlConfigToma, sOrdenCom)
        Dim lItems As List(Of cItems) = AppResources.Connection.Listas(Of cItems)(AppState.SqlText)

        ' A Factor of -1 replaces the rows with purchase-based values. The inner joins drop items
        ' that lack purchase data or whose CodInst is missing from the instance list. The Ex
        ' fields divide by FactorItem, so a zero factor throws.
        If oBP.Factor = -1 Then
            Dim lItemsCompra As List(Of cItems) = getInfoCompra(lItems)
            Dim lInstSel As List(Of cInstancias) = getInstancias()
            lItems = (From c In lItems Join cCompra In lItemsCompra On c.CodProd Equals cCompra.CodProd
                     Join si In lInstSel On c.CodInst Equals si.CODINST Select New cItems With {.CodProd = c.CodProd, .Descrip = c.Descrip, .Refere = c.Refere, .CostAnt = cCompra.CostAnt, .CostAct = cCompra.CostAct, .CostPro = cCompra.CostAct,
                                                                                           .Precio1 = cCompra.Precio1, .Precio2 = cCompra.Precio2, .Precio3 = cCompra.Precio3, .PrecioU1 = cCompra.PrecioU1, .PrecioU2 = cCompra.PrecioU2, .PrecioU3 = cCompra.PrecioU3,
                                                                                           .CostAntEx = cCompra.CostAnt / cCompra.FactorItem, .CostActEx = cCompra.CostAct / cCompra.FactorItem, .CostProEx = cCompra.CostAct / cCompra.FactorItem,
                                                                                           .Precio1Ex = cCompra.Precio1 / cCompra.FactorItem, .Precio2Ex = cCompra.Precio2 / cCompra.FactorItem, .Precio3Ex = cCompra.Precio3 / cCompra.FactorItem,
                                                                                           .FactorItem = cCompra.FactorItem, .FechaCompra = cCompra.FechaCompra, .Instancia = si.DescripAll}).ToList
        End If


        oTxt.TXTLog(String.Format(sTiempoEjecucion, DateDiff(DateInterval.Second, dStart, Now)))

        Return lItems
    End Function
    ''' <summary>
    ''' Bulk-loads the table into the temporary items table and builds the index only when at least
    ''' one row was inserted. It returns the inserted row count.
    ''' </summary>
    Public Shared Function putObnoLiaPrecioDTemp(ByVal tb As DataTable) As Long
        Dim iCantidad As Long = AppResources.Connection.BuilkTb(sTTemporalItemsTemp, tb, False)
        If iCantidad > 0 Then
            AppState.SqlText = sqlIndexItems
            Dim bIndex As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
        End If
        Return iCantidad
    End Function
    Public Shared Function getItemsTemp() As List(Of cItems)
        AppState.SqlText = sqlSelectTTemporalItems
        Return AppResources.Connection.Listas(Of cItems)(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Recreates the temporary table and loads the codes and descriptions of the given items. It
    ''' runs the helper query while those rows are present, then drops the table. The helper query
    ''' has to run between the load and the drop, and concurrent calls would share the same table.
    ''' </summary>
    Public Shared Function getItemsOriginalTemp(ByVal lAItems As List(Of cItems)) As List(Of cItems)

        Dim bElimina As Boolean = AppResources.Connection.EliminarTabla(sTTemporalItems)
        AppState.SqlText = sqlCreateTTemporalItems
        Dim bCrea As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)

        Dim lCodigos As List(Of cItemGenerico) = (From c In lAItems Select New cItemGenerico With {.Cod = c.CodProd, .Descrip = c.Descrip}).ToList

        Dim ink As Long = AppResources.Connection.BuilkTb(sTTemporalItems, lCodigos.TConvertListToDataTableOrDefault(), False)

        AppState.SqlText = sqlHElperQueryGetItems
        Dim lItems As List(Of cItems) = AppResources.Connection.Listas(Of cItems)(AppState.SqlText)

        Dim bBorra As Boolean = AppResources.Connection.EliminarTabla(sTTemporalItems)

        Return lItems
    End Function
    ''' <summary>
    ''' Saves one item's costs and prices as a single transaction made of up to three parts,
    ''' concatenated in this order: history insert, price update and product row upsert. A non-empty
    ''' sGUID adds the history part and swaps in the sqlCostoM3 fragment. bPrecio False omits the
    ''' price update, and bCosto False writes the sSinCosto placeholders instead of amounts.
    ''' </summary>
    Public Shared Function putPrecios(ByVal oProd As cItems, Optional ByVal bPrecio As Boolean = True,
                               Optional ByVal bCosto As Boolean = True, Optional ByVal bExcel As Boolean = False, Optional ByVal sGUID As String = "") As cRespTran
        Dim sqlCostoInsert As String = sqlCostInsert
        Dim sqlCreaHistorico As String = ""
        If sGUID.Length > 0 Then
            sqlCostoInsert = sqlCostoM3
            sqlCreaHistorico = String.Format(sqlReaHistorico, sGUID, AppResources.CurrentUser.CodUsua, oProd.CodProd)
        End If

        Dim sqlUdpPRECIOT As String
        ' Items flagged EsProd update three costs and six prices. Others use a template with one
        ' cost and three prices.
        If oProd.EsProd Then
            sqlUdpPRECIOT = String.Format(sqlUpdPrecioT, If(bCosto, stNFI(oProd.CostAnt), sSinCostoAnt), If(bCosto, stNFI(oProd.CostAct), sSinCostoAct), If(bCosto, stNFI(oProd.CostPro), sSinCostoPro),
                                           stNFI(oProd.Precio1), stNFI(oProd.Precio2), stNFI(oProd.Precio3), stNFI(oProd.PrecioU1), stNFI(oProd.PrecioU2), stNFI(oProd.PrecioU3), oProd.CodProd)

            ' The lot update is added only for lot-tracked items and only when no history GUID was
            ' passed.
            If oProd.DEsLote And sGUID.Length = 0 Then
                sqlUdpPRECIOT &= String.Format(sqlUpdPrecioTLOTES, If(bCosto, stNFI(oProd.CostAct), sSinCosto), stNFI(oProd.Precio1), stNFI(oProd.Precio2), stNFI(oProd.Precio3), stNFI(oProd.PrecioU1), stNFI(oProd.PrecioU2), stNFI(oProd.PrecioU3), oProd.CodProd)
            End If

        Else
            sqlUdpPRECIOT = String.Format(sqlUpdPrecioTDES, If(bCosto, stNFI(oProd.CostAct), sSinCosto), stNFI(oProd.Precio1), stNFI(oProd.Precio2), stNFI(oProd.Precio3), oProd.CodProd)
        End If


        ' In Excel mode, the row counts as present when the three Ex prices sum above zero; for
        ' example, 0, 0 and 5 gives True. Otherwise the Activo flag is used. The Boolean is
        ' formatted as True or False text.
        Dim bExiste As Boolean = If(bExcel, (oProd.Precio1Ex + oProd.Precio2Ex + oProd.Precio3Ex) > 0, oProd.Activo)

        ' The template takes 28 arguments. The code, amounts, flag, user and factor appear in two
        ' blocks, and sqlCostoInsert is spliced in at index 24, so argument order must match the
        ' template exactly.
        AppState.SqlText = String.Format(sqlInsertPROD, oProd.CodProd, oProd.CodProd, stNFI(oProd.CostAntEx), stNFI(oProd.CostActEx), stNFI(oProd.CostProEx),
                                          stNFI(oProd.Precio1Ex), stNFI(oProd.Precio2Ex), stNFI(oProd.Precio3Ex), stNFI(oProd.Precio1UEx), stNFI(oProd.Precio2UEx), stNFI(oProd.Precio3UEx),
                                          bExiste, AppResources.CurrentUser.CodUsua, stNFI(oProd.FactorItem),
                                          stNFI(oProd.CostAntEx), stNFI(oProd.CostActEx), stNFI(oProd.CostProEx), stNFI(oProd.Precio1Ex), stNFI(oProd.Precio2Ex), stNFI(oProd.Precio3Ex),
                                          stNFI(oProd.Precio1UEx), stNFI(oProd.Precio2UEx), stNFI(oProd.Precio3UEx), bExiste, sqlCostoInsert, AppResources.CurrentUser.CodUsua,
                                          stNFI(oProd.FactorItem), oProd.CodProd)


        Dim sSQLEditar As String = sqlCreaHistorico & If(bPrecio, sqlUdpPRECIOT, "") & AppState.SqlText

        Return AppResources.Connection.Transaccion(sSQLEditar)

    End Function
    ''' <summary>
    ''' Stores a scheduled change with both local and Ex amounts. The date is formatted with the
    ''' current culture's default date format.
    ''' </summary>
    Public Shared Function putPreciosProgramada(ByVal oProd As cItems, ByVal dtFechaProgramada As Date) As cRespTran
        AppState.SqlText = String.Format(sqlInsertProgr, AppResources.CurrentUser.CodUsua, oProd.CodProd, dtFechaProgramada,
                      stNFI(oProd.CostAnt), stNFI(oProd.CostAct), stNFI(oProd.CostPro),
                      stNFI(oProd.Precio1), stNFI(oProd.Precio2), stNFI(oProd.Precio3),
                      stNFI(oProd.CostAntEx), stNFI(oProd.CostActEx), stNFI(oProd.CostProEx),
                      stNFI(oProd.Precio1Ex), stNFI(oProd.Precio2Ex), stNFI(oProd.Precio3Ex))
        Return AppResources.Connection.Transaccion(AppState.SqlText)

    End Function
    Public Shared Function getCostoInventario() As Decimal
        AppState.SqlText = sqlSelectCostoActa
        ' The first cell is converted with CDec, so an empty result or a DBNull cell throws.
        Return CDec(AppResources.Connection.Tabla(AppState.SqlText).AsEnumerable.ElementAtOrDefault(0).Item(0))
    End Function
    ''' <summary>
    ''' Declared as Long. When Ejecutar yields True, VB's Boolean conversion gives -1, and False
    ''' gives 0.
    ''' </summary>
    Public Shared Function putCostoInventario(ByVal dCostoAnterior As Decimal) As Long
        AppState.SqlText = String.Format(sqlUpdateCostoActa, stNFI(dCostoAnterior), AppResources.CurrentUser.CodUsua)
        Return AppResources.Connection.Ejecutar(AppState.SqlText)
    End Function
    Public Shared Function delObnoLiaPrecioDProd() As Boolean
        AppState.SqlText = sqlDeleteTItems
        Return AppResources.Connection.Ejecutar(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Builds an IN list from every code in lProd, nests it in the where template, and reads the
    ''' stored costs for just those items.
    ''' </summary>
    Public Shared Function getSAPRODCostos(ByVal lProd As List(Of cItems)) As List(Of cItems)
        Dim aProd As String() = (From c In lProd Select c.CodProd).ToArray
        Dim sqlConfigWHINP As String = String.Format(sqlProdWhereCost, aProd.ArrayToWhereIN)
        AppState.SqlText = String.Format(sqlSAPRODCostos, sqlConfigWHINP)
        Return AppResources.Connection.Listas(Of cItems)(AppState.SqlText)
    End Function

    Public Shared Function getMonedaLog(ByVal iMonedaID As Integer, ByVal sPeriodo As String) As List(Of cObnoLiaPrecioMonedaLog)
        AppState.SqlText = String.Format(sqlgetMonedaLog, iMonedaID, textoSql(sPeriodo))
        Return AppResources.Connection.Listas(Of cObnoLiaPrecioMonedaLog)(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Bulk-loads rates into the temporary table, runs sqlPrimerPrecio, then drops the table. It
    ''' returns 1 whatever the outcome.
    ''' </summary>
    Public Shared Function putObnoLiaPrecioMonedaLog(ByVal tb As DataTable) As Object
        Dim sTabla As String = sTTemporalCambioM
        Dim q As Long = AppResources.Connection.BuilkTb(sTabla, tb)
        AppState.SqlText = sqlPrimerPrecio
        Dim bExiste As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
        Dim b As Boolean = AppResources.Connection.EliminarTabla(sTabla)
        Return 1
    End Function
    ''' <summary>
    ''' Follows the same load, run and drop steps with sqlPrimerPrecio2, but returns the execution
    ''' result. Both overloads share the same temporary table name, so their calls must not overlap.
    ''' </summary>
    Public Shared Function putObnoLiaPrecioMonedaLog(ByVal lDolar As List(Of cExcelDolarToday)) As Object
        Dim sTabla As String = sTTemporalCambioM
        Dim q As Long = AppResources.Connection.BuilkTb(sTabla, lDolar.TConvertListToDataTableOrDefault())
        AppState.SqlText = sqlPrimerPrecio2
        Dim bExiste As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
        Dim b As Boolean = AppResources.Connection.EliminarTabla(sTabla)
        Return bExiste
    End Function
    ''' <summary>
    ''' Returns a fixed list of rounding codes 0 and 2 through 11, with no code 1. Each code is
    ''' paired with a message resource as its description.
    ''' </summary>
    Public Shared Function getRedondeo() As List(Of cRedondeo)
        Return New List(Of cRedondeo) From {New cRedondeo With {.iRedondeo = 0, .Descrip = msErrDecPen},
                                             New cRedondeo With {.iRedondeo = 2, .Descrip = msErrDecDos},
                                             New cRedondeo With {.iRedondeo = 3, .Descrip = msErrDecDummy},
                                             New cRedondeo With {.iRedondeo = 4, .Descrip = msErrDecCero},
                                             New cRedondeo With {.iRedondeo = 5, .Descrip = msErrDecAmi10},
                                             New cRedondeo With {.iRedondeo = 6, .Descrip = msErrDecByC},
                                             New cRedondeo With {.iRedondeo = 7, .Descrip = msErrDecBrARG},
                                             New cRedondeo With {.iRedondeo = 8, .Descrip = msErrDecBr50},
                                             New cRedondeo With {.iRedondeo = 9, .Descrip = msErrDecByC15},
                                             New cRedondeo With {.iRedondeo = 10, .Descrip = msErrDecByC75},
                                             New cRedondeo With {.iRedondeo = 11, .Descrip = msErrDecBy099}}

    End Function

    ''' <summary>
    ''' Drops the temporary purchase price table, then runs the rebuild script with the current user
    ''' inside one transaction.
    ''' </summary>
    Public Shared Function puRestaurarInfoCompra() As cRespTran

        Dim bElimina As Boolean = AppResources.Connection.EliminarTabla(sTTemporalPrecioC)
        AppState.SqlText = String.Format(sqlPreciocDropCreateIndex, AppResources.CurrentUser.CodUsua)
        Return AppResources.Connection.Transaccion(AppState.SqlText)


    End Function
    ''' <summary>
    ''' With items, restricts the purchase query to their codes. An empty list leaves sqlWhereInCom
    ''' blank, so the query runs without that code restriction.
    ''' </summary>
    Public Shared Function getInfoCompra(ByVal lItems As List(Of cItems)) As List(Of cItems)
        Dim sqlWhereInCom As String = ""
        If lItems.Count > iCero Then
            Dim aProd As String() = (From c In lItems Select c.CodProd).ToArray
            sqlWhereInCom = String.Format(sqlForCompraProd, aProd.ArrayToWhereIN)
        End If


        AppState.SqlText = String.Format(sqlSelectPreciocLotes, sqlWhereInCom)
        Return AppResources.Connection.Listas(Of cItems)(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Takes the next free index, builds the column name from it, and fills the template with the
    ''' index once and the name four times, all in one transaction.
    ''' </summary>
    Public Shared Function putCrearSacompDivisa() As cRespTran

        Dim iNewColumn As Integer = getProximaTabla(sSACOMPT)
        Dim sColumn As String = String.Format(psSACONT, iNewColumn)
        AppState.SqlText = String.Format(sqlSacomDivis, iNewColumn, sColumn, sColumn, sColumn, sColumn)

        Return AppResources.Connection.Transaccion(AppState.SqlText)


    End Function
    ''' <summary>
    ''' Runs at startup. When the program version is newer than the stored one, it runs the setup
    ''' steps in order: tables, columns, views, dictionary, decimal function, and the purchase
    ''' rebuild when both objects exist. It then records the version and re-reads the state. If the
    ''' stored version is still below 4 and the view has fewer than 26 columns, it runs
    ''' putUltimoPrecio, shows a message and restarts the application.
    ''' </summary>
    Public Shared Function CrearInicial() As Boolean
        oTxt.TXTLog(sTituloActPrograma)
        Dim iVersionInstalada As Integer = AppResources.Connection.getVersionPrograma(AppResources.ProgramData)

        Dim iColDiv As Integer = getColumnasViewDEC3()

        ' Version text is parsed with CDbl under the current culture; for example, program 5
        ' against a stored 3 runs every setup step.
        If CDbl(AppResources.ProgramData.Version) > iVersionInstalada Then
            Dim bTablas As Boolean = putCrearTablas()
            Dim bColumnas As Boolean = putCrearColumnasDiv()
            Dim bVistas As Boolean = putCrearVistas()
            ' The dictionary step registers the view that putCrearVistas has just rebuilt, so it
            ' must follow it.
            Dim bDiccionario As Boolean = putDiccionarioCrear()
            putDecimalesFuncion()

            ' putActualizarCompras drops and recreates the purchase trigger and procedure, so it
            ' runs only when both already exist.
            Dim bActPrecComp As Boolean = actActualizarCompras()
            If bActPrecComp Then
                Dim bActualizado As Boolean = putActualizarCompras()
            End If
            Dim bVersion As Boolean = AppResources.Connection.putVersionPrograma(AppResources.ProgramData)

            iVersionInstalada = AppResources.Connection.getVersionPrograma(AppResources.ProgramData)
            iColDiv = getColumnasViewDEC3()
        End If

        ' With a stored version of 3 and 20 view columns, the restart path runs. With 26 columns,
        ' it is skipped.
        If iVersionInstalada < 4 And iColDiv < 26 Then
            Dim bResul As Boolean = putUltimoPrecio()
            Dim o As MsgBoxResult = MsgBox(String.Format(msTCambioVersion, sNombreAplicacion, AppResources.ProgramData.Version), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, msTitulo)
            Application.Restart()
            Application.ExitThread()
        End If

        Return True
    End Function
    ''' <summary>
    ''' Each step runs its script only when ExisteTabla reports the named object missing, so reruns
    ''' skip objects already present. Results are not checked, and the method always returns True.
    ''' </summary>
    Private Shared Function putCrearTablas() As Boolean
        If AppResources.Connection.ExisteTabla(sViewUsuario) = False Then
            AppState.SqlText = sqlTriggerSACOMPTPR
            Dim bb As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
            oTxt.TXTLog(msDropTriggerSACOMPT)
        End If

        If AppResources.Connection.ExisteTabla(sTriggerSACOMPR) = False Then
            AppState.SqlText = sqlTriggerSACOMPR
            AppResources.Connection.Ejecutar(AppState.SqlText)
        End If

        If AppResources.Connection.ExisteTabla(sTrigerComprasItT) = False Then
            AppState.SqlText = sqlTrigerCompras
            Dim bb As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
            oTxt.TXTLog(sTrigerComprasItT)
        End If

        If AppResources.Connection.ExisteTabla(sTriFoueObnoLiaPredcioD) = False Then
            AppState.SqlText = sqlTriggerForeObnoLiaPrecioD
            Dim bb As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
            oTxt.TXTLog(sTriFoueObnoLiaPredcioD)
        End If

        If AppResources.Connection.ExisteTabla(sTablaNueva5) = False Then
            AppState.SqlText = sqlCrearTablaNueva5
            AppResources.Connection.Ejecutar(AppState.SqlText)
            oTxt.TXTLog(sTablaNueva5)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs five scripts unconditionally, in sequence, logging after each, without stopping on a
    ''' failure. iVersion is fixed at 1, so the trailing block always runs and removes the trigger
    ''' named by sqlDeleteTriFactorT. The method always returns True.
    ''' </summary>
    Private Shared Function putCrearColumnasDiv() As Boolean

        AppState.SqlText = sqlCatabDiviAnual
        Dim bOk As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
        oTxt.TXTLog(stCrearColumnas)

        AppState.SqlText = sqlFactorDecicamal
        AppResources.Connection.Ejecutar(AppState.SqlText)
        oTxt.TXTLog(sstFactorDecimal)

        AppState.SqlText = sqlCatabSacong
        bOk = AppResources.Connection.Ejecutar(AppState.SqlText)
        oTxt.TXTLog(LCatalogoSacomp)

        AppState.SqlText = sqlTrigerCompras2
        bOk = AppResources.Connection.Ejecutar(AppState.SqlText)
        oTxt.TXTLog(sTriggerSacomT)

        AppState.SqlText = sqlTabUsuDecSacom
        bOk = AppResources.Connection.Ejecutar(AppState.SqlText)
        oTxt.TXTLog(sTabUsuDec)

        AppState.SqlText = sqlComprasDecSacom

        Dim iVersion As Integer = 1
        If iVersion > 0 Then
            AppState.SqlText = sqlFactorT1
            AppState.SqlText = sqlFactorT2
            AppState.SqlText = sqlFactorT3
            Dim bTrigger As Boolean = AppResources.Connection.EliminarTrigger(sqlDeleteTriFactorT)
            oTxt.TXTLog(msDeleteTriFactorT)
        End If
        Return True
    End Function

    ''' <summary>
    ''' The purchase view is created only when missing. The two decimal views are dropped every
    ''' time, and the DEC3 view is then recreated, so each upgrade rebuilds it from the current
    ''' script.
    ''' </summary>
    Private Shared Function putCrearVistas() As Boolean
        If AppResources.Connection.ExisteVista(sViewSACOMPDiv) = False Then
            AppState.SqlText = sqlViewSACOMPDiv
            Dim b As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
            oTxt.TXTLog(sViewSACOMPDiv)
        End If

        AppResources.Connection.EliminarVista(sViewDEC2)
        Dim bElimina As Boolean = AppResources.Connection.EliminarVista(sSatoneItCoViewDEC3)
        If AppResources.Connection.ExisteVista(sSatoneItCoViewDEC3) = False Then
            AppState.SqlText = sqlCreateViewDEC3
            Dim b As Boolean = AppResources.Connection.Ejecutar(AppState.SqlText)
            oTxt.TXTLog(sSatoneItCoViewDEC3)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Registers the user table and the DEC3 view in the dictionary. Both results are ignored, and
    ''' the method returns True.
    ''' </summary>
    Private Shared Function putDiccionarioCrear() As Boolean
        AppResources.Connection.putRBDiccionario(sViewUsuario, Sistema.sDiccionarioSacom, True)
        Dim b As Boolean = AppResources.Connection.putRBDiccionario(sSatoneItCoViewDEC3, Sistema.sSatoneItCoViewDEC3, True)
        Return True
    End Function
    ''' <summary>
    ''' Counts the columns returned by the view query, or returns iCero when the view is absent.
    ''' CrearInicial compares this count with 26.
    ''' </summary>
    Private Shared Function getColumnasViewDEC3() As Integer
        If AppResources.Connection.ExisteVista(sSatoneItCoViewDEC3) Then
            AppState.SqlText = sqlSelectViewDEC3
            Return AppResources.Connection.Tabla(AppState.SqlText).Columns.Count
        Else
            Return iCero
        End If

    End Function

    ''' <summary>
    ''' Uses at least 8 decimals: a configured value of 4 gives 8, and 10 gives 10. getConfiguracion
    ''' must return an object here.
    ''' </summary>
    Private Shared Function putDecimalesFuncion() As Object
        Dim oConfig As cConfig = getConfiguracion()
        Dim iNroDeci As Decimal = 8
        If oConfig.Decimales > 8 Then
            iNroDeci = oConfig.Decimales
        End If
        Return putfnMeldeVikDecimales(CInt(iNroDeci))
    End Function
    Private Shared Function putUltimoPrecio() As Boolean

        AppState.SqlText = sqlULtimoPre2
        Return AppResources.Connection.Ejecutar(AppState.SqlText)
    End Function

    Public Shared Function getObnoLiaPrecioDLog() As List(Of cObnoLiaPrecioDLog)
        AppState.SqlText = sqlSelectObnoLiaPrecioDLog
        Return AppResources.Connection.Listas(Of cObnoLiaPrecioDLog)(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Replays a logged change set identified by sGUID for the current user, inside one
    ''' transaction.
    ''' </summary>
    Public Shared Function RestaurarObnoLiaPrecioDLog(ByVal sGUID As String) As cRespTran
        AppState.SqlText = String.Format(sqlRestaurarObnoLiaPrecioDLog, sGUID, AppResources.CurrentUser.CodUsua)
        Return AppResources.Connection.Transaccion(AppState.SqlText)
    End Function
    ''' <summary>
    ''' Returns the factor change log as a raw DataTable instead of a typed list.
    ''' </summary>
    Public Shared Function getObnoLiaFactorLog() As DataTable
        AppState.SqlText = sqlSelectObnoLiaFactorLog
        Return AppResources.Connection.Tabla(AppState.SqlText)
    End Function
End Class
