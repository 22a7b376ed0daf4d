Namespace My.Resources
    ''' <summary>
    ''' Recursos del programa: la tipografia de los formularios, los textos del registro y de los
    ''' mensajes, y el icono y la imagen, que son marcadores en blanco (Blank.ico).
    ''' </summary>
    Friend Module Resources
        Friend Const Tipografia As String = "Segoe UI"

        Friend ReadOnly Icon As Icon = New Icon(GetType(Resources).Assembly.GetManifestResourceStream("MeldeVik.Blank.ico"))
        Friend ReadOnly advertencia As Image = Icon.ToBitmap()

        Friend Const Log_FrmPpal_Load As String = " Inicio de la ventana principal"
        Friend Const Msg_FrmPpal_CargarFactor_NoTieneFactor As String = "No hay un factor activo. Registre el factor para continuar."
        Friend Const Msg_ObnoLiaLicenciaObtenida As String = "Licencia verificada. Vence el {0:dd/MM/yyyy}."

        Friend ReadOnly Property CUTE_SILVER As Image
            Get
                Return advertencia
            End Get
        End Property
    End Module
End Namespace
