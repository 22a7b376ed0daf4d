''' <summary>
''' Formularios del programa por el nombre con el que los usan otros formularios.
''' </summary>
Public Module Frm
    Public ReadOnly Property Frm_MaestroItems As FrmMaestroItems
        Get
            Return My.Forms.FrmMaestroItems
        End Get
    End Property
    Public ReadOnly Property Frm_ActualizacionMasiva As FrmCargaMasiva
        Get
            Return My.Forms.FrmCargaMasiva
        End Get
    End Property
    Public ReadOnly Property FrmCambiosPrecios As FrmActualizarFactor
        Get
            Return My.Forms.FrmActualizarFactor
        End Get
    End Property
    Public ReadOnly Property Frm_FactoresTransept As FrmActFactorTransaccion
        Get
            Return My.Forms.FrmActFactorTransaccion
        End Get
    End Property
    Public ReadOnly Property Frm_RestaurarPrecios As FrmRestaurarPrecios
        Get
            Return My.Forms.FrmRestaurarPrecios
        End Get
    End Property
    Public ReadOnly Property Frm_HistoricoFactor As FrmHistoricoFactor
        Get
            Return My.Forms.FrmHistoricoFactor
        End Get
    End Property
    Public ReadOnly Property Frm_Usuario As FrmConf
        Get
            Return My.Forms.FrmConf
        End Get
    End Property
    Public ReadOnly Property FrmActualizacionPrecio As FrmLogin
        Get
            Return My.Forms.FrmLogin
        End Get
    End Property
    Public ReadOnly Property FrmAdminUsuarios As FrmConfUsuarios
        Get
            Return My.Forms.FrmConfUsuarios
        End Get
    End Property
    Public ReadOnly Property FrmReportes As FrmConfReportes
        Get
            Return My.Forms.FrmConfReportes
        End Get
    End Property
    Public ReadOnly Property FrmConfiguracionApp As FrmConfiguraciones
        Get
            Return My.Forms.FrmConfiguraciones
        End Get
    End Property
    Public ReadOnly Property Frmactuagoritzar As FrmConfActualizar
        Get
            Return My.Forms.FrmConfActualizar
        End Get
    End Property
    Public ReadOnly Property FrmPrecioEx As FrmPpal
        Get
            Return My.Forms.FrmPpal
        End Get
    End Property
    Public ReadOnly Property FrmPrincipal As FrmPpal
        Get
            Return My.Forms.FrmPpal
        End Get
    End Property
    Public ReadOnly Property SAPROV As FrmBuscar2
        Get
            Return My.Forms.FrmBuscar2
        End Get
    End Property
End Module
