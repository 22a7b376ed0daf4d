Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports ClosedXML.Excel
Imports Pricing

''' <summary>
''' La ventana de configuracion: usuarios y permisos, opciones, reportes y actualizacion de tasas.
''' </summary>
Public Class ConfiguracionTests

    <Fact>
    Public Sub Usuarios_LosPermisosGuardadosVuelvenParaEseUsuario()
        Apoyo.Sesion()
        Dim cn = AppResources.Connection
        cn.Ejecutar("DELETE FROM SSUSRS WHERE CodUsua = 'CONF10'; INSERT INTO SSUSRS (CodUsua, Descrip, Password) VALUES ('CONF10', 'Prueba', 'C10')")
        Using frm As New FrmConfUsuarios()
            frm.Show()
            Dim cbUser = Ctl(Of ComboBox)(frm, "cbUser")
            cbUser.SelectedIndex = cbUser.FindStringExact("CONF10")
            Ctl(Of CheckBox)(frm, "ckMaestroProducto").Checked = True
            Ctl(Of CheckBox)(frm, "ckHistoricoFactor").Checked = True
            frm.ValidateChildren()
            Evento(frm, "BtAcep_Click", Nothing, EventArgs.Empty)
        End Using

        Dim p = cn.getPermisos(Of cPermisos)("CONF10")
        Assert.True(p.Save And p.AccMaestroProducto And p.AccHistoricoFactor)
        Assert.False(p.AccActualizacionMasiva)
        Assert.False(cn.getPermisos(Of cPermisos)("VENTAS").AccActualizacionMasiva)
    End Sub

    ''' <summary>
    ''' Guardar con la divisa anual y la actualizacion de compras crea sus tablas de grupo (una por
    ''' tabla base, sin chocar de nombre) y la vista; guardar sin la divisa las quita.
    ''' </summary>
    <Fact>
    Public Sub Opciones_SeGuardanYLaDivisaAnualSeCreaYSeQuita()
        Apoyo.Sesion()
        Dim cn = AppResources.Connection
        Dim original = DataAccess.getConfiguracion()
        Try
            Using frm As New FrmConfiguraciones()
                frm.Show()
                Ctl(Of DevComponents.Editors.IntegerInput)(frm, "iiDecimales").Value = 3
                Ctl(Of CheckBox)(frm, "ckPreciosIVA").Checked = Not original.PreciosIncluyeIVA
                Ctl(Of CheckBox)(frm, "ckDivisaAnual").Checked = True
                Ctl(Of CheckBox)(frm, "ckActualizarCompras").Checked = True
                frm.ValidateChildren()
                Assert.Equal(0, Apoyo.Responder(Sub() Evento(frm, "btAceptar_Click", Nothing, EventArgs.Empty)))

                Dim cfg = DataAccess.getConfiguracion()
                Assert.Equal(3, cfg.Decimales)
                Assert.Equal(Not original.PreciosIncluyeIVA, cfg.PreciosIncluyeIVA)
                Dim iProd = DataAccess.getActivoTablaAdicional(Recursos.Divisas, Recursos.TasaCambio)
                Dim sTabla = String.Format(psSACONT, iProd)
                Assert.True(iProd > 1 And DataAccess.getActivoTablaAdicional(sSACOMPT, sADI1) > 1)
                Assert.NotEqual(iProd, DataAccess.getActivoTablaAdicional(sSACOMPT, sADI1))
                Assert.True(cn.ExisteTabla(sTabla) And cn.ExisteVista(String.Format(sqlDropddViewSACONT, sTabla)))

                Ctl(Of CheckBox)(frm, "ckDivisaAnual").Checked = False
                Ctl(Of CheckBox)(frm, "ckActualizarCompras").Checked = False
                Evento(frm, "btAceptar_Click", Nothing, EventArgs.Empty)
                Assert.Equal(1, DataAccess.getActivoTablaAdicional(Recursos.Divisas, Recursos.TasaCambio))
                Assert.False(cn.ExisteTabla(sTabla) Or cn.ExisteVista(String.Format(sqlDropddViewSACONT, sTabla)))
            End Using
            Using frm As New FrmConfiguraciones()
                frm.Show()
                Assert.False(Ctl(Of CheckBox)(frm, "ckDivisaAnual").Checked)
            End Using
        Finally
            DataAccess.putConfiguracion(original)
        End Try
    End Sub

    ''' <summary>
    ''' Los reportes presentes quedan registrados; cada uno que falta queda en el registro y el
    ''' mensaje dice que hubo fallas.
    ''' </summary>
    <Fact>
    Public Sub Reportes_ConUnArchivoQueFaltaSeRegistranLosPresentesYSeAvisaLaFalla()
        Apoyo.Sesion()
        Dim presentes = {"ArticulosListado.rpt", "ArticulosListadoEC.rpt"}
        Dim faltantes = {"ArticulosListadoCodigos.rpt", "ArticulosListadoDP.rpt", "ArticulosListadoED.rpt", "ArticulosListadoANA.rpt"}
        For Each f In presentes
            File.WriteAllText(f, "rpt")
        Next
        For Each f In faltantes
            File.Delete(f)
        Next
        Try
            Using frm As New FrmConfReportes()
                frm.Show()
                Evento(frm, "btActualizarReportes_Click", Nothing, EventArgs.Empty)
                Assert.Contains(frm.Controls.OfType(Of Label), Function(l) l.Text.StartsWith("Suceso no controlado"))
            End Using
        Finally
            For Each f In presentes
                File.Delete(f)
            Next
        End Try

        Dim registrados = AppResources.Connection.Tabla("SELECT Nombre FROM SSRPTS").AsEnumerable().Select(Function(r) r(0).ToString()).ToList()
        Assert.True(presentes.All(Function(f) registrados.Contains(f)))
        Assert.DoesNotContain(faltantes(0), registrados)
        Dim log = String.Join("", Directory.GetFiles(".LOG").Select(Function(f) File.ReadAllText(f)))
        Assert.True(faltantes.All(Function(f) log.Contains("No existe el reporte necesario. " & Directory.GetCurrentDirectory() & "\" & f)))
    End Sub

    ''' <summary>
    ''' El libro descargado del servidor pasa sus tasas al registro de la moneda; las anteriores a
    ''' junio de 2016 van divididas entre 1000.
    ''' </summary>
    <Fact>
    Public Sub Actualizar_LasTasasDelLibroDescargadoLleganAlRegistro()
        Apoyo.Sesion()
        Dim libro As Byte()
        Using wb As New XLWorkbook(), ms As New MemoryStream()
            Dim ws = wb.AddWorksheet("TASAS")
            ws.Cell(1, 1).SetValue("Fecha")
            ws.Cell(1, 2).SetValue("DolarToday")
            ws.Cell(2, 1).SetValue("2009/01/05")
            ws.Cell(2, 2).SetValue(123456)
            ws.Cell(3, 1).SetValue("2031/07/09")
            ws.Cell(3, 2).SetValue(41.25)
            wb.SaveAs(ms)
            libro = ms.ToArray()
        End Using

        Dim tcp As New TcpListener(IPAddress.Loopback, 0)
        tcp.Start()
        Dim url = String.Format("http://127.0.0.1:{0}/", CType(tcp.LocalEndpoint, IPEndPoint).Port)
        tcp.Stop()
        Using http As New HttpListener()
            http.Prefixes.Add(url)
            http.Start()
            http.BeginGetContext(Sub(ar)
                                     Dim ctx = http.EndGetContext(ar)
                                     ctx.Response.OutputStream.Write(libro, 0, libro.Length)
                                     ctx.Response.Close()
                                 End Sub, Nothing)
            Using frm As New FrmConfActualizar()
                frm.Show()
                Dim campos = BindingFlags.Instance Or BindingFlags.NonPublic
                frm.GetType().GetField("ubicacionVir", campos).SetValue(frm, url & "tasas.xlsx")
                frm.GetType().GetField("ubicacionFis", campos).SetValue(frm, Path.Combine(Path.GetTempPath(), "tasas10.xlsx"))
                Apoyo.Responder(Sub() Evento(frm, "btActualizarReportes_Click", Nothing, EventArgs.Empty), DialogResult.Yes)
                Dim limite = Now.AddSeconds(20)
                Do Until frm.Controls.OfType(Of Label).Any(Function(l) l.Text = TalteRex.cConstantes.rsActualizarConexioExc) OrElse Now > limite
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                Loop
            End Using
        End Using

        Dim t = AppResources.Connection.Tabla("SELECT Compra FROM ObnoLiaPrecioMonedaLog WHERE MonedaID = 1 AND Comment = 'DOLARTODAY' AND YEAR(Fecha) IN (2009, 2031) ORDER BY Fecha")
        Assert.Equal({123.456D, 41.25D}, t.AsEnumerable().Select(Function(r) CDec(r(0))).ToArray())
    End Sub


End Class
