' Declares plain data classes for ERP configuration, items with cost and three prices, providers
' and price-change log entries, plus one helper that builds the list of files to download. Only
' ArchivosParaBajar has behaviour; the other classes just carry properties.
Imports TalteRex
Imports Newtonsoft.Json
#Region "ParaPreciosEx"
Public Class cSACONF
    Public Property Descrip As String
    Public Property TaxId As String
    Public Property Mescurso As Date
    Public Property IdVersion() As Integer
    Public Property BaseDatos As String
End Class
''' <summary>
''' Cost and prices exist both as String properties and as Decimal ones; they are separate
''' auto-properties, so setting one does not update the other.
''' </summary>
Public Class cSAITEMCOM
    Public Property CodItem As String
    Public Property Descrip1 As String
    Public Property sCosto As String
    Public Property sPrecio1 As String
    Public Property sPrecio2 As String
    Public Property sPrecio3 As String
    Public Property Revision As String

    Public Property Costo As Decimal
    Public Property CostoEx As Decimal
    Public Property Precio1 As Decimal
    Public Property Precio2 As Decimal
    Public Property Precio3 As Decimal

End Class
Public Class cSAPROV
    Public Property CodProv As String
    Public Property Descrip As String
    Public Property Clase As String
    Public Property Revision As String

End Class
#End Region


Public Class cObnoLiaPrecioDLog
    Public Property Fecha As Date
    Public Property CodUsua As String
    Public Property Descrip As String
    Public Property Productos As Integer
    Public Property Tipo As String
    Public Property Revision As String
    Public Property EntryGuid As String
End Class


Public Class ArchivosParaBajar
    ''' <summary>
    ''' Builds a new list on every call, in fixed order: four entries with only a name, then three
    ''' whose flags are read from App at call time.
    ''' </summary>
    Public Shared Function lArchivos() As List(Of cInfFile)
        Dim Archi As New List(Of cInfFile)
        Archi.Add(New cInfFile With {.Name = "PC_Party"})
        Archi.Add(New cInfFile With {.Name = "PC_TARIFA_COPIA"})
        Archi.Add(New cInfFile With {.Name = "SACONF"})
        Archi.Add(New cInfFile With {.Name = "SAUSUA"})
        Archi.Add(New cInfFile With {.Name = "MA_PRODUCTOS", .Veri = App.bVeri_MA_PRODUCTOS, .Libr = App.bLibr_MA_PRODUCTOS}) 'true=Los productos se bajan como Verificados
        Archi.Add(New cInfFile With {.Name = "SAITEMCOM", .Veri = App.bVeri_SAITEMCOM, .Libr = App.bLibr_SAITEMCOM})
        ' The package name comes from Application.ProductName, so renaming the product changes
        ' which file is requested.
        Archi.Add(New cInfFile With {.Name = Application.ProductName & ".apk", .Veri = App.bVeri_MeldeVik, .App = App.bLibr_MeldeVik})
        Return Archi
    End Function

End Class
