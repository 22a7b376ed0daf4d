' Holds program-wide shared objects, created when the module is first used: program and license
' descriptors, connection, permissions, current user, configuration and a text-file helper. Other
' code reads these fields directly; the price calculation reads Config for decimal places and
' whether prices include VAT.
Imports MeldeVik
Namespace Global.Pricing
    Module AppResources

        ''' <summary>
        ''' An invalid year, month or day from the number table makes the DateTime constructor throw
        ''' while the module initializes.
        ''' </summary>
        Public ProgramData As TalteRex.cDatosPrograma = New TalteRex.cDatosPrograma With {
            .FormFirst = FrmPpal,
            .Tipo_Licencia = NumberTable.GetValue(2480),
            .ID_Programa = StringTable.GetString(98617),
            .Nombre_Programa = StringTable.GetString(98624),
            .sNombre = StringTable.GetString(98641),
            .IniApp = StringTable.GetString(98690),
            .Version = StringTable.GetString(98697),
            .sApiKey = StringTable.GetString(98704),
            .demo = NumberTable.GetValue(2484) <> 0,
            .FechaV = New DateTime(NumberTable.GetValue(2488), NumberTable.GetValue(2492), NumberTable.GetValue(2496)),
            .Developer = NumberTable.GetValue(2500) <> 0}
        ''' <summary>
        ''' Must stay below ProgramData. Module fields initialize in textual order, so otherwise
        ''' DatosProg would receive Nothing.
        ''' </summary>
        Public LicenseData As TalteRex.Licencias.LicenseData = New TalteRex.Licencias.LicenseData With {.DatosProg = ProgramData}
        Public Connection As TalteRex.Conectar = New TalteRex.Conectar()
        Public LicenseResponse As TalteRex.Licencias.cRespLicencia = New TalteRex.Licencias.cRespLicencia()
        Public Permissions As MeldeVik.cPermisos = New MeldeVik.cPermisos()
        Public CurrentUser As TalteRex.cUsuario = New TalteRex.cUsuario()
        Public Config As MeldeVik.cConfig = New MeldeVik.cConfig()
        Public TextFile As TalteRex.TXT.Txt = New TalteRex.TXT.Txt()

    End Module
End Namespace
