Namespace My.Resources
    ''' <summary>
    ''' Recursos del programa: la tipografia de los formularios y una imagen en blanco.
    ''' </summary>
    Friend Module Resources
        Friend Const Tipografia As String = "Segoe UI"

        Friend ReadOnly Property CUTE_SILVER As Image
            Get
                Return Global.Pricing.AppResources2.advertencia
            End Get
        End Property
    End Module
End Namespace
