' Lists a price-change log in a grid and lets the user restore prices from it. On load the grid is
' filled, and the purchase-reset button is enabled according to a permission flag. Double-clicking
' a row asks for confirmation, then restores prices using that row's entry GUID and reports the
' result in a toast. The button resets purchase prices to zero after its own confirmation.
Imports DevComponents.DotNetBar
Imports Pricing

Public Class FrmRestaurarPrecios
    Private Sub FrmRestaurarPrecios_Load(sender As Object, e As EventArgs) Handles Me.Load
        GetRegistros()
        ' The button stays disabled unless the permission flag is True, and a disabled button
        ' raises no Click.
        btRestaurarInfoCompra.Enabled = Permissions.AccResturarPreciosCompras
    End Sub

    Private Sub dgvLogCarga_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLogCarga.CellDoubleClick
        Dim sMsg As String = "Precios Restaurados!"
        Try
            'mostrar el msg box
            With CType(dgvLogCarga.SelectedRows(0).DataBoundItem, cObnoLiaPrecioDLog)
                ' The GUID tells the restore which log entry to use; the date only labels the
                ' confirmation prompt.
                Dim sGuiD As String = .EntryGuid
                Dim dFecha As DateTime = .Fecha

                Dim oRes As MsgBoxResult = MsgBox(String.Format("Se restaurara el precio a la fecha {0} " & vbCrLf & " Esta seguro que desea continuar?", dFecha), vbYesNo, ProgramData.sNombre)
                If oRes = MsgBoxResult.Yes Then
                    ' EsError swaps in the failure text; otherwise the success message set at the
                    ' start is shown.
                    Dim res As TalteRex.cRespTran = DataAccess.RestaurarObnoLiaPrecioDLog(sGuiD)
                    If res.EsError Then
                        sMsg = "No se pudieron restaurar los precios."
                    End If
                    ' The toast shows for 3000 ms; a No shows none.
                    ToastNotification.Show(Me, sMsg, 3000)
                End If
            End With
        Catch ex As Exception
            ' No load selected, or the restore threw: nothing was restored.
            ToastNotification.Show(Me, "No se pudieron restaurar los precios.", 3000)
        End Try
        ' The grid reloads whether the user confirmed, declined or hit an error.
        GetRegistros()
    End Sub
    Private Sub GetRegistros()
        ' Each call queries the log again, so the grid shows the stored entries rather than a
        ' cached list.
        Dim lObnoLiaPrecioDLog As List(Of cObnoLiaPrecioDLog) = DataAccess.getObnoLiaPrecioDLog()
        GridFormatter.PrecioLog(dgvLogCarga, lObnoLiaPrecioDLog)
    End Sub

    Private Sub btRestaurarInfoCompra_Click(sender As Object, e As EventArgs) Handles btRestaurarInfoCompra.Click
        Dim sMsg As String = "Precios Restaurados!"
        Dim oRes As MsgBoxResult = MsgBox("Se restaurara los precios de Compra a Cero " & vbCrLf & " Esta seguro que desea continuar?", vbYesNo, ProgramData.sNombre)
        If oRes = MsgBoxResult.Yes Then
            ' Unlike the row restore, this call has no Try around it, and the grid is not reloaded
            ' afterwards.
            Dim res As TalteRex.cRespTran = DataAccess.puRestaurarInfoCompra()
            If res.EsError Then
                sMsg = "No se pudieron restaurar los precios."
            End If

            ToastNotification.Show(Me, sMsg, 3000)
        End If
    End Sub

End Class
