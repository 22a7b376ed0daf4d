Imports Pricing

''' <summary>
''' El acceso, la instalacion al iniciar y la ventana principal.
''' </summary>
Public Class AccesoTests

    <Fact>
    Public Sub Acceso_AceptaLaClaveCorrectaYRechazaUnaIncorrecta()
        Apoyo.Sesion()
        Using frm As New FrmLogin()
            ' Ctl searches nested controls by name and throws if a name is missing, so renaming
            ' any of these three controls on FrmLogin breaks the test before it asserts.
            Dim txUsuario = Ctl(Of TextBox)(frm, "txUsuario"), txPassword = Ctl(Of TextBox)(frm, "txPassword"), BtAcep = Ctl(Of Button)(frm, "BtAcep")
            txUsuario.Text = "admin"
            ' ChrW(13) is Enter. The private KeyPress handler is called directly, as a keystroke
            ' would call it. The user must be accepted here before the password step is reached.
            Evento(frm, "txUsuario_KeyPress", txUsuario, New KeyPressEventArgs(ChrW(13)))
            txPassword.Text = "9999"
            Evento(frm, "txPassword_KeyPress", txPassword, New KeyPressEventArgs(ChrW(13)))
            ' A wrong password leaves BtAcep disabled and empties the password box, so the next
            ' attempt starts blank.
            Assert.False(BtAcep.Enabled)
            Assert.Equal("", txPassword.Text)

            ' Second attempt on the same form: "1234" is the password for admin in the database
            ' these tests install.
            txPassword.Text = "1234"
            Evento(frm, "txPassword_KeyPress", txPassword, New KeyPressEventArgs(ChrW(13)))
            Assert.True(BtAcep.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Acceso_UsuarioDesconocidoSeBorra()
        Apoyo.Sesion()
        Using frm As New FrmLogin()
            Dim txUsuario = Ctl(Of TextBox)(frm, "txUsuario")
            txUsuario.Text = "NADIE"
            Evento(frm, "txUsuario_KeyPress", txUsuario, New KeyPressEventArgs(ChrW(13)))
            Assert.Equal("", txUsuario.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VentanaPrincipal_LasPestanasSiguenLosPermisos()
        Apoyo.Sesion("VENTAS")
        Dim frm As FrmPpal = Global.MeldeVik.My.MyProject.Forms.FrmPpal
        Try
            ' Show may open message boxes. Responder presses OK on each one so the test does not
            ' block.
            Apoyo.Responder(Sub() frm.Show())
            Assert.True(frm.TabMaestroItems.Enabled)
            Assert.True(frm.TabHistoricoFactor.Enabled)
            ' The VENTAS user is granted only the item master and factor history tabs, so the
            ' three update tabs stay off.
            Assert.False(frm.TabActualizacionMasiva.Enabled)
            Assert.False(frm.TabActualizacionFactor.Enabled)
            Assert.False(frm.TabRestaurarPrecios.Enabled)
            Assert.False(frm.SettingsButtonVisible)
            Assert.Equal("COMERCIAL DEMO, C.A.", DataAccess.getSACONF().Descrip)
        Finally
            frm.Dispose()
        End Try

        ' Una configuracion que no se puede leer corta la carga; las pestanas siguen los permisos.
        Dim original = DataAccess.getConfiguracion()
        ' Replaces the stored cConfig with JSON whose Decimales is the text "dos" instead of a
        ' number.
        AppResources.Connection.Ejecutar("DELETE FROM CnxConfiguracion WHERE Tipo = 'cConfig'; INSERT INTO CnxConfiguracion (Tipo, Datos) VALUES ('cConfig', '{""Decimales"":""dos""}')")
        frm = Global.MeldeVik.My.MyProject.Forms.FrmPpal
        Try
            Apoyo.Responder(Sub() frm.Show())
            Assert.True(frm.TabMaestroItems.Enabled)
            Assert.False(frm.TabActualizacionFactor.Enabled)
        Finally
            frm.Dispose()
            ' The original configuration goes back in Finally, so later tests load the usual
            ' settings even if an assert failed.
            DataAccess.putConfiguracion(original)
        End Try
    End Sub

    <Fact>
    Public Sub CrearInicial_InstalaEnUnaBaseVaciaYNoTocaLoInstalado()
        Apoyo.Sesion()
        Dim cn = AppResources.Connection
        ' Drops each object CrearInicial installs and empties CnxVersion, so the stored version
        ' reads 0 as on a fresh database.
        For Each t In {sViewUsuario, sTriggerSACOMPR, sTrigerComprasItT, sTriFoueObnoLiaPredcioD, sTablaNueva5}
            cn.EliminarTabla(t)
        Next
        cn.EliminarVista(sSatoneItCoViewDEC3)
        cn.Ejecutar("DELETE FROM CnxVersion")
        Assert.Equal(0, cn.getVersionPrograma(AppResources.ProgramData))

        DataAccess.CrearInicial()
        For Each t In {sViewUsuario, sTriggerSACOMPR, sTrigerComprasItT, sTriFoueObnoLiaPredcioD, sTablaNueva5}
            Assert.True(cn.ExisteTabla(t), t)
        Next
        Assert.True(cn.ExisteVista(sViewSACOMPDiv))
        ' After the install, the stored version equals the program's own version number.
        Assert.Equal(CInt(AppResources.ProgramData.Version), cn.getVersionPrograma(AppResources.ProgramData))

        ' A marker row in the log table. If the second CrearInicial rebuilt installed tables, the
        ' count would fall to 0.
        cn.Ejecutar("INSERT INTO ObnoLiaFactorLog (Fecha, Factor, CodUsua) VALUES (CURRENT_TIMESTAMP, 1, 'MARCA')")
        DataAccess.CrearInicial()
        Assert.Equal(1, CInt(cn.Tabla("SELECT COUNT(*) FROM ObnoLiaFactorLog WHERE CodUsua = 'MARCA'").Rows(0)(0)))
    End Sub
End Class
