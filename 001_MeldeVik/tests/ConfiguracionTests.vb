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
        ' CONF10 is recreated so no permissions saved by an earlier run exist.
        cn.Ejecutar("DELETE FROM SSUSRS WHERE CodUsua = 'CONF10'; INSERT INTO SSUSRS (CodUsua, Descrip, Password) VALUES ('CONF10', 'Prueba', 'C10')")
        Using frm As New FrmConfUsuarios()
            frm.Show()
            Dim cbUser = Ctl(Of ComboBox)(frm, "cbUser")
            ' Selects the user by exact text.
            cbUser.SelectedIndex = cbUser.FindStringExact("CONF10")
            Ctl(Of CheckBox)(frm, "ckMaestroProducto").Checked = True
            Ctl(Of CheckBox)(frm, "ckHistoricoFactor").Checked = True
            ' ValidateChildren runs the pending validation of the edited checkboxes before the
            ' accept handler reads them.
            frm.ValidateChildren()
            Evento(frm, "BtAcep_Click", Nothing, EventArgs.Empty)
        End Using

        Dim p = cn.getPermisos(Of cPermisos)("CONF10")
        ' Save and the two checked permissions are true. The unchecked one stays false.
        Assert.True(p.Save And p.AccMaestroProducto And p.AccHistoricoFactor)
        Assert.False(p.AccActualizacionMasiva)
        ' The other user's permissions are unchanged by the save.
        Assert.False(cn.getPermisos(Of cPermisos)("VENTAS").AccActualizacionMasiva)
    End Sub

    ''' <summary>
    ''' Aceptar sin usuario elegido no dice que se actualizo; si los permisos guardados del usuario
    ''' no se pueden leer, Aceptar queda apagado y no los pisa con un juego en blanco.
    ''' </summary>
    <Fact>
    Public Sub Usuarios_SinUsuarioOConPermisosQueNoSeLeenAceptarNoGuarda()
        Apoyo.Sesion()
        Dim cn = AppResources.Connection
        ' AccMaestroProducto is the text "SI" instead of a boolean.
        Dim datos = "{""Save"":true,""AccMaestroProducto"":""SI"",""AccHistoricoFactor"":true}"
        cn.Ejecutar("DELETE FROM SSUSRS WHERE CodUsua = 'CONF26'; INSERT INTO SSUSRS (CodUsua, Descrip, Password) VALUES ('CONF26', 'Prueba', 'C26')")
        cn.Ejecutar("DELETE FROM CnxPermisos WHERE CodUsua = 'CONF26'; INSERT INTO CnxPermisos (CodUsua, Tipo, Datos) VALUES ('CONF26', 'cPermisos', '" & datos & "')")
        Using frm As New FrmConfUsuarios()
            frm.Show()
            Dim cbUser = Ctl(Of ComboBox)(frm, "cbUser"), BtAcep = Ctl(Of Button)(frm, "BtAcep")
            ' Cancel leaves no user selected.
            Evento(frm, "BtCancel_Click", Nothing, EventArgs.Empty)
            BtAcep.PerformClick()
            ' With no user selected, the notice says the user was not updated.
            Assert.Contains(frm.Controls.OfType(Of Label), Function(l) l.Text = "Usuario no actualizado")
            cbUser.SelectedIndex = cbUser.FindStringExact("CONF26")
            BtAcep.PerformClick()
            ' With unreadable permissions, BtAcep is disabled. PerformClick does nothing on a
            ' disabled button, so no "Usuario Actualizado" notice appears.
            Assert.DoesNotContain(frm.Controls.OfType(Of Label), Function(l) l.Text = "Usuario Actualizado")
        End Using
        ' The stored JSON is byte for byte what was inserted.
        Assert.Equal(datos, cn.Tabla("SELECT Datos FROM CnxPermisos WHERE CodUsua = 'CONF26'").Rows(0)(0))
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
                ' Responder returns 0: saving opened no message box.
                Assert.Equal(0, Apoyo.Responder(Sub() Evento(frm, "btAceptar_Click", Nothing, EventArgs.Empty)))

                Dim cfg = DataAccess.getConfiguracion()
                Assert.Equal(3, cfg.Decimales)
                Assert.Equal(Not original.PreciosIncluyeIVA, cfg.PreciosIncluyeIVA)
                Dim iProd = DataAccess.getActivoTablaAdicional(Recursos.Divisas, Recursos.TasaCambio)
                ' psSACONT formatted with that number gives the table name used in the checks
                ' below.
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
            ' A new form reads the saved options, so the checkbox must load unchecked.
            Using frm As New FrmConfiguraciones()
                frm.Show()
                Assert.False(Ctl(Of CheckBox)(frm, "ckDivisaAnual").Checked)
            End Using
        Finally
            ' The original configuration is written back even if an assert failed.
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
        Dim actualizar = Function(archivos As String()) As String
                             ' All six report files are deleted, then only the listed ones are
                             ' written, each with the text "rpt".
                             For Each f In presentes.Concat(faltantes)
                                 File.Delete(f)
                             Next
                             For Each f In archivos
                                 File.WriteAllText(f, "rpt")
                             Next
                             Try
                                 Using frm As New FrmConfReportes()
                                     frm.Show()
                                     Evento(frm, "btActualizarReportes_Click", Nothing, EventArgs.Empty)
                                     ' Joins the text of all the form's labels, so the caller can
                                     ' search for the result message.
                                     Return String.Join("|", frm.Controls.OfType(Of Label).Select(Function(l) l.Text))
                                 End Using
                             Finally
                                 For Each f In archivos
                                     File.Delete(f)
                                 Next
                             End Try
                         End Function
        ' With four files missing, the message reports a failure.
        Assert.Contains("Suceso no controlado", actualizar(presentes))

        Dim registrados = AppResources.Connection.Tabla("SELECT Nombre FROM SSRPTS").AsEnumerable().Select(Function(r) r(0).ToString()).ToList()
        Assert.True(presentes.All(Function(f) registrados.Contains(f)))
        Assert.DoesNotContain(faltantes(0), registrados)
        ' Reads every file in the .LOG folder under the current directory as one text.
        Dim log = String.Join("", Directory.GetFiles(".LOG").Select(Function(f) File.ReadAllText(f)))
        ' Each missing report is logged with its full path in the current directory.
        Assert.True(faltantes.All(Function(f) log.Contains("No existe el reporte necesario. " & Directory.GetCurrentDirectory() & "\" & f)))

        ' Desde la version 102 del ERP no corre el guion del menu: registrar todos es un exito.
        Dim iVersion = DataAccess.getSACONF().IdVersion
        AppResources.Connection.Ejecutar("UPDATE SACONF SET IdVersion = 102000000")
        Try
            Assert.Contains("Se actualizaron correctamente", actualizar(presentes.Concat(faltantes).ToArray()))
        Finally
            AppResources.Connection.Ejecutar("UPDATE SACONF SET IdVersion = " & iVersion)
        End Try
    End Sub

    ''' <summary>
    ''' El libro descargado del servidor pasa sus tasas al registro de la moneda; las anteriores a
    ''' junio de 2016 van divididas entre 1000. Una descarga que falla no se lee y dice que no se
    ''' actualizaron.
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
            ' 2009 falls before the cut-off, so 123456 must arrive as 123456 / 1000 = 123.456. The
            ' 2031 rate arrives as 41.25.
            ws.Cell(2, 2).SetValue(123456)
            ws.Cell(3, 1).SetValue("2031/07/09")
            ws.Cell(3, 2).SetValue(41.25)
            wb.SaveAs(ms)
            libro = ms.ToArray()
        End Using

        ' Port 0 makes the system pick a free port. The listener stops at once so HttpListener can
        ' take that port.
        Dim tcp As New TcpListener(IPAddress.Loopback, 0)
        tcp.Start()
        Dim url = String.Format("http://127.0.0.1:{0}/", CType(tcp.LocalEndpoint, IPEndPoint).Port)
        tcp.Stop()
        ' The first text is the success notice and the second the failure notice.
        Dim mensajes = {TalteRex.cConstantes.rsActualizarConexioExc, TalteRex.cConstantes.rsActualizarConexioExcP}
        Dim avisos As Integer
        Dim descargar = Function() As String
                            Using frm As New FrmConfActualizar()
                                frm.Show()
                                Dim campos = BindingFlags.Instance Or BindingFlags.NonPublic
                                ' The private download address and local path are redirected to
                                ' the local server and a temp file.
                                frm.GetType().GetField("ubicacionVir", campos).SetValue(frm, url & "tasas.xlsx")
                                frm.GetType().GetField("ubicacionFis", campos).SetValue(frm, Path.Combine(Path.GetTempPath(), "tasas10.xlsx"))
                                ' Every message box is answered Yes. avisos holds the count from
                                ' the latest call only.
                                avisos = Apoyo.Responder(Sub()
                                                             Evento(frm, "btActualizarReportes_Click", Nothing, EventArgs.Empty)
                                                             Dim limite = Now.AddSeconds(20)
                                                             ' Waits until one of the two notices appears, for at
                                                             ' most 20 s.
                                                             Do Until frm.Controls.OfType(Of Label).Any(Function(l) mensajes.Contains(l.Text)) OrElse Now > limite
                                                                 Application.DoEvents()
                                                                 Threading.Thread.Sleep(50)
                                                             Loop
                                                         End Sub, DialogResult.Yes)
                                Return frm.Controls.OfType(Of Label).Select(Function(l) l.Text).FirstOrDefault(Function(x) mensajes.Contains(x))
                            End Using
                        End Function
        Using http As New HttpListener()
            http.Prefixes.Add(url)
            http.Start()
            ' BeginGetContext serves a single request with the workbook bytes.
            http.BeginGetContext(Sub(ar)
                                     Dim ctx = http.EndGetContext(ar)
                                     ctx.Response.OutputStream.Write(libro, 0, libro.Length)
                                     ctx.Response.Close()
                                 End Sub, Nothing)
            Assert.Equal(mensajes(0), descargar())
        End Using
        ' Con el servidor caido no se lee ningun libro: solo sale la pregunta, sin aviso del lector.
        Assert.Equal(mensajes(1), descargar())
        ' In that failed call, only one box (the question) was answered.
        Assert.Equal(1, avisos)

        ' Rates land as Compra rows for MonedaID 1 with comment DOLARTODAY, ordered by date.
        Dim t = AppResources.Connection.Tabla("SELECT Compra FROM ObnoLiaPrecioMonedaLog WHERE MonedaID = 1 AND Comment = 'DOLARTODAY' AND YEAR(Fecha) IN (2009, 2031) ORDER BY Fecha")
        Assert.Equal({123.456D, 41.25D}, t.AsEnumerable().Select(Function(r) CDec(r(0))).ToArray())
    End Sub


End Class
