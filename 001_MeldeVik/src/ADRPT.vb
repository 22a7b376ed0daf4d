' Registers reports for menu options and runs database scripts gated by the stored configuration
' version: put may run a procedure and then calls putReportBuilder, while RepararEstadosCuentas
' only runs its procedure.
Imports TalteRex.DB

Public Class ADRPT
    Public Class cRpt
        Public Property CodOpMn As String

        Public Property RptNombre As String

        Public Shared Function add(ByVal sCodOpMn As String, ByVal sRptNombre As String) As cRpt
            Return New cRpt With {.CodOpMn = sCodOpMn, .RptNombre = sRptNombre}
        End Function
    End Class

    Public Shared Function put(oRT As cRpt) As Boolean
        ' Starts True so that skipping the script on newer versions does not fail the result.
        Dim bRes As Boolean = True
        Dim oVERP As cSACONF = MeldeVik.DataAccess.getSACONF
        If oVERP.IdVersion < 102_000_000 Then
            ' Quotes are doubled so the value stays one SQL literal; RptNombre "Ventas" and
            ' CodOpMn "M1" give 'Ventas_M1'.
            Pricing.AppState.SqlText = String.Format("exec [pSACONFUpdateOpMnRPT_Addrpt_002_000_0000] '{0}_{1}'", Replace(oRT.RptNombre, "'", "''"), Replace(oRT.CodOpMn, "'", "''"))
            bRes = Pricing.AppResources.Connection.Ejecutar(Pricing.AppState.SqlText)
        End If
        Dim lRes As Long = Pricing.AppResources.Connection.putReportBuilder(oRT.RptNombre, N.FP(2020))
        ' True if putReportBuilder did not return cERP.ErrNumber and the script, where it runs,
        ' succeeded.
        Return (lRes <> cERP.ErrNumber) And bRes
    End Function

    Public Shared Sub RepararEstadosCuentas()
        Dim oVERP As cSACONF = MeldeVik.DataAccess.getSACONF
        ' Only versions below 104_000_000 run the procedure.
        If oVERP.IdVersion < 104_000_000 Then
            Pricing.AppState.SqlText = "exec [pSACONFUpdateOpMnRPT_104_000_0000]"
            Dim bRes As Boolean = Pricing.AppResources.Connection.Ejecutar(Pricing.AppState.SqlText)
        End If
    End Sub
End Class
