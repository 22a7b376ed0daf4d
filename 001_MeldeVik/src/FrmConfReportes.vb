' Registers a fixed list of report definitions when the update button is clicked, checking that
' each report file exists before passing it on, then runs a repair step and shows a toast with the
' outcome. One flag tracks success for the whole run.
Imports TalteRex.Compartidos

Imports System.IO
Imports DevComponents.DotNetBar


Public Class FrmConfReportes


    Private Sub btActualizarReportes_Click(sender As Object, e As EventArgs) Handles btActualizarReportes.Click
        Dim lrpt As New List(Of ADRPT.cRpt)
        lrpt.Add(ADRPT.cRpt.add("ARTICULOS-LISTADO ARTICULOS Y FICHAS TECNICAS", "ArticulosListado.rpt"))
        lrpt.Add(ADRPT.cRpt.add("ARTICULOS-LISTADO DE CODIGOS", "ArticulosListadoCodigos.rpt"))
        lrpt.Add(ADRPT.cRpt.add("ARTICULOS-LISTADO DIFERENCIAS DE PRECIOS", "ArticulosListadoDP.rpt"))
        lrpt.Add(ADRPT.cRpt.add("ARTICULOS-LISTADO PRECIOS ESTADOS CUENTAS", "ArticulosListadoEC.rpt"))
        lrpt.Add(ADRPT.cRpt.add("ARTICULOS-LISTADO PRECIOS Y MARGEN", "ArticulosListadoED.rpt"))
        lrpt.Add(ADRPT.cRpt.add("ARTICULOS-ANALISIS DE CODIGOS", "ArticulosListadoANA.rpt"))

        ' The report files are looked up in the process's current directory, not the executable's
        ' folder.
        Dim dir = Directory.GetCurrentDirectory()
        Dim sinerrores As Boolean = True
        For Each rpt In lrpt
            Dim arpt = String.Format("{0}\{1}", dir, rpt.RptNombre)

            If File.Exists(arpt) Then
                Dim resp = ADRPT.put(rpt)
                ' The flag stays false once any registration fails, and the remaining reports are
                ' still processed.
                sinerrores = sinerrores And resp

                'Logica de Actualizacion
            Else
                ' A missing file is logged and marks the run as failed without stopping the loop.
                Pricing.AppResources.TextFile.TXTLog(String.Format("No existe el reporte necesario. {0} se pide licencia nuevamente.", arpt))
                sinerrores = False
            End If
        Next

        ' This runs whatever the loop's outcome.
        ADRPT.RepararEstadosCuentas()
        Dim msj = "Suceso no controlado ultizado log.txt, y envielo a soporte@empresa.example"
        ' The success text replaces the error text only if every file existed and every
        ' registration succeeded.
        If sinerrores = True Then msj = "Se actualizaron correctamente las rutas de los reportes. Se configuro DB Rem  y Corrigio E.C."

        ToastNotification.Show(Me, msj, 5000)
    End Sub
End Class
