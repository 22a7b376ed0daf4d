''' <summary>
''' Loads a cConfig object into a BindingSource that drives the option controls, and reads two more
''' checkboxes straight from DataAccess. On accept it saves the bound object, then rebuilds the
''' annual currency and purchase-update settings from those two checkboxes. bsConfig carries the
''' same object from load to accept.
''' </summary>
Public Class FrmConfiguraciones

    Private bsConfig As New BindingSource

    Private Sub FrmConfiguraciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bsConfig.DataSource = DataAccess.getConfiguracion()
        ' Checked only when the returned value exceeds 1; 0 or 1 leaves it cleared.
        ckDivisaAnual.Checked = DataAccess.getActivoTablaAdicional(Recursos.Divisas, Recursos.TasaCambio) > 1

        ' Bindings are added only while none exist, so the controls are never bound twice.
        If ckPreciosIVA.DataBindings.Count = 0 Then
            iiDecimales.DataBindings.Add("Value", bsConfig, "Decimales")
            ckVerEnseres.DataBindings.Add("Checked", bsConfig, "VerEnseres")
            ckVerInactivos.DataBindings.Add("Checked", bsConfig, "VerInactivos")
            ckOcultarServicios.DataBindings.Add("Checked", bsConfig, "OcultarServicios")
            ckPreciosIVA.DataBindings.Add("Checked", bsConfig, "PreciosIncluyeIVA")
            iiDecimalesFactor.DataBindings.Add("Value", bsConfig, "DecimalesFactor")

        End If

        ckActualizarCompras.Checked = DataAccess.actActualizarCompras()


    End Sub

    Private Sub btAceptar_Click(sender As Object, e As EventArgs) Handles btAceptar.Click

        Dim cfg As cConfig = CType(bsConfig.DataSource, cConfig)
        Dim blAct As Boolean = CBool(DataAccess.putConfiguracion(cfg))
        DataAccess.putfnMeldeVikDecimales(cfg.Decimales) 'Creo que no haria falta
        ' Always removed first, so a cleared box leaves none and a checked box recreates it.
        DataAccess.putEliminarDivisaAnual()
        If ckDivisaAnual.Checked Then
            DataAccess.putCrearDivisaAnual()
        End If

        ' Same drop-then-recreate pattern as the annual currency above.
        DataAccess.dropActualizarCompras()

        If ckActualizarCompras.Checked Then
            DataAccess.putActualizarCompras()
        End If

        Dim msg As String = "Cambios guardados"
        ' The message depends only on the putConfiguracion result, not on the later calls.
        If blAct = False Then msg = "Ocurrió un error al actualizar el valor de la tasa."
        DevComponents.DotNetBar.ToastNotification.Show(Me, msg, 10000)

    End Sub

End Class
