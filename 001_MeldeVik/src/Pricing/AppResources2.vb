Namespace Global.Pricing
    ''' <summary>
    ''' Recursos del programa. El icono y la imagen son marcadores en blanco (Blank.ico).
    ''' </summary>
    Module AppResources2

        Public ReadOnly Icon As Icon = New Icon(GetType(AppResources2).Assembly.GetManifestResourceStream("MeldeVik.Blank.ico"))
        Public ReadOnly advertencia As Image = Icon.ToBitmap()

        Public Const Log_FrmPpal_Load As String = " Inicio de la ventana principal"
        Public Const Msg_FrmPpal_CargarFactor_NoTieneFactor As String = "No hay un factor activo. Registre el factor para continuar."
        Public Const Msg_ObnoLiaLicenciaObtenida As String = "Licencia verificada. Vence el {0:dd/MM/yyyy}."

    End Module
End Namespace
