' Downloads an Excel workbook from a configured source to a local file, then reads the dollar rows
' from it, passes them through PriceModifier and stores them through DataAccess. A second button
' deletes product prices after the user confirms. The download runs asynchronously, so the reading
' and saving happen only in the completion handler. The progress and completion handlers share the
' label and the local path field with the code that starts the download.
Imports System.Net
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports TalteRex.Excel
Imports TalteRex.cConstantes
Imports TalteRex.MsgBoxEx
Public Class FrmConfActualizar

    ''' <summary>
    ''' Source address for the download, taken from the rsConfigExcel setting.
    ''' </summary>
    Private ubicacionVir As String = rsConfigExcel
    ''' <summary>
    ''' The completion handler reads back this same path, so the download target and the file that
    ''' is read must stay the same field.
    ''' </summary>
    Private ubicacionFis As String = String.Format(CONSTANTRUTA_APP, Application.StartupPath)

    Public Sub New()

        ' Llamada necesaria para el funcionamiento del diseñador.
        InitializeComponent()

    End Sub

    Private Sub FrmConfActualizar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lbEstadoActualizarFactor.Text = ""

    End Sub

    Private Sub btActualizarReportes_Click(sender As Object, e As EventArgs) Handles btActualizarReportes.Click
        If MsgBox(String.Format(rsPreguntarDescargarActualizacionExcel, rsConfigExcel), MsgBoxStyle.YesNo, rsPregunta) = MsgBoxResult.Yes Then
            ' This returns at once, and the rest of the work continues in the WebClient event
            ' handlers.
            DownloadFromTheInternet(ubicacionVir, ubicacionFis)
        End If
    End Sub

#Region "Descarga de Excel con Actualizaciones"
    Private Sub DownloadFromTheInternet(ByVal fileURL As String, ByVal strFileName As String)
        Dim wc As New WebClient()

        ' The handlers are attached before the download starts, so no progress or completion event
        ' is missed.
        AddHandler wc.DownloadProgressChanged, AddressOf wc_DownloadProgressChanged
        AddHandler wc.DownloadFileCompleted, AddressOf wc_DownloadFileCompleted
        wc.DownloadFileAsync(New Uri(fileURL), strFileName)
    End Sub

    Private Sub wc_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        Try
            Dim porcentaje As Decimal = CDec(e.BytesReceived / e.TotalBytesToReceive * 100)
            ' Sizes are shown in megabytes, so 5,242,880 of 10,485,760 bytes shows as 5 of 10.
            lbEstadoActualizarFactor.Text = String.Format(rsDescargaExcel, (e.BytesReceived / 1024 / 1024), (e.TotalBytesToReceive / 1024 / 1024))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub wc_DownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        ' A failed or cancelled download leaves no new workbook, so nothing is read or written.
        If e.Error IsNot Nothing OrElse e.Cancelled Then
            lbEstadoActualizarFactor.Text = ""
            ToastNotification.Show(Me, rsActualizarConexioExcP, 2000, eToastPosition.BottomRight)
            Exit Sub
        End If
        lbEstadoActualizarFactor.Text = rsDescargaCompleta

        Dim listDollarToday As List(Of cExcelDolarToday)

        'Actualizar Dollar Today
        listDollarToday = Listas(Of cExcelDolarToday)(ubicacionFis, rsUnaSolaColunaInicio, rsUnaSolaColunaHoja)
        listDollarToday = PriceModifier.ModificarDolarToday(listDollarToday)
        Dim resp As Object = DataAccess.putObnoLiaPrecioMonedaLog(listDollarToday)

        lbEstadoActualizarFactor.Text = ""

        Dim Msg As String = rsActualizarConexioExc
        ' A false result from the store replaces the success message with the failure message.
        If Not resp Then
            Msg = rsActualizarConexioExcP
        End If

        ToastNotification.Show(Me, Msg, 2000, eToastPosition.BottomRight)
    End Sub
#End Region

    Private Sub btBorrar_Click(sender As Object, e As EventArgs) Handles btBorrar.Click
        Dim msgResp As Microsoft.VisualBasic.MsgBoxResult = MsgBox(rsPreguntarBorrarProdP, MsgBoxStyle.YesNo, rsPregunta)

        If msgResp = MsgBoxResult.Yes Then
            Dim resp As Boolean = DataAccess.delObnoLiaPrecioDProd()
            Dim Msg As String = rsBorradoCorrectament

            'Retorno Falso de borrar Hibrido
            If resp = False Then
                Msg = rsErrorBorradoConexio
            End If

            ToastNotification.Show(Me, Msg, My.Resources.CUTE_SILVER, 2000, eToastPosition.BottomRight)
        End If

    End Sub
End Class
