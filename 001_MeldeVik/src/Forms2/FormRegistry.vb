Namespace Forms2
    ''' <summary>
    ''' Instancias de los formularios que se abren desde otros formularios.
    ''' </summary>
    Public Class FormRegistry
        Public Shared ReadOnly Property MainForm As FrmPpal
            Get
                Return FrmPpal
            End Get
        End Property
        Public Shared ReadOnly Property MainWindow As Form
            Get
                Return FrmPpal
            End Get
        End Property
        Public Shared ReadOnly Property MDI As Form
            Get
                Return FrmPpal
            End Get
        End Property
        Public Shared ReadOnly Property RootPanel As FrmPpal
            Get
                Return FrmPpal
            End Get
        End Property
        Public Shared ReadOnly Property Login As Form
            Get
                Return FrmConf
            End Get
        End Property
        Public Shared ReadOnly Property IsOpen As Form
            Get
                Return FrmConf
            End Get
        End Property
        Public Shared ReadOnly Property oFrmAuditoriaCargaMasiva As FrmItemsAuditoria
            Get
                Return FrmItemsAuditoria
            End Get
        End Property
        Public Shared ReadOnly Property oFrmAyuSaprov As FrmBuscar2
            Get
                Return FrmBuscar2
            End Get
        End Property
    End Class
End Namespace
