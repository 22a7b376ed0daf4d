''' <summary>
''' Tipos de transaccion de entrada de inventario (codigo y nombre) y el formato de los reportes.
''' </summary>
Public Module N
    Public Const TR_ENTRADA_VAL_NETO As String = "E1"
    Public Const TR_ENTRADA_VAL_NETO_n As String = "Entrada valorizada neta"
    Public Const TR_ENTRADA_VAL_NETO_NO_PROV_FAC As String = "E2"
    Public Const TR_ENTRADA_VAL_NETO_NO_PROV_FAC_n As String = "Entrada valorizada sin factura de proveedor"
    Public Const TR_ENTRADA_SIN_VAL As String = "E3"
    Public Const TR_ENTRADA_SIN_VAL_n As String = "Entrada sin valorizar"

    ''' <summary>
    ''' Formato de los reportes del año dado.
    ''' </summary>
    Public Function FP(ByVal iAnno As Integer) As String
        Return String.Format("FP{0}", iAnno)
    End Function
End Module
