''' <summary>
''' Valores fijos del acceso, de la descarga a dispositivos y de las divisas.
''' </summary>
Public Module RecFrm
    Public Const LoginValido As Boolean = True
End Module

Public Module Usuario
    Public Const Admin As String = "admin"
    Public Const AdminCntb As String = "contab"
End Module

Public Module App
    Public Const bVeri_MA_PRODUCTOS As Boolean = True
    Public Const bLibr_MA_PRODUCTOS As Boolean = False
    Public Const bVeri_SAITEMCOM As Boolean = False
    Public Const bLibr_SAITEMCOM As Boolean = False
    Public Const bVeri_MeldeVik As Boolean = False
    Public Const bLibr_MeldeVik As Boolean = False
End Module

Public Module Recursos
    ''' <summary>
    ''' Divisas and TasaCambio carry the values of sSACONT and sADI1 under plainer names. The
    ''' configuration tests pass this pair to DataAccess.getActivoTablaAdicional to find the annual
    ''' currency table.
    ''' </summary>
    Public Const Divisas As String = sSACONT
    Public Const TasaCambio As String = sADI1
End Module

''' <summary>
''' cInfFile pairs a name with Veri, Libr and App flags. The App module keeps the same Veri/Libr
''' pairing as constants for each name.
''' </summary>
Public Class cInfFile
    Public Property Name As String
    Public Property Veri As Boolean
    Public Property Libr As Boolean
    Public Property App As Boolean
End Class
