' Lets the user search records by name in a grid and pick one, leaving the pick in oSaprov after
' the form closes. Load runs a first search. Enter in the text box searches again with the
' upper-cased text, and Down moves focus into the grid. Enter or a double-click on a row stores
' that row's bound item and closes the form.
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Public Class FrmBuscar2
    Public oSaprov As cSAPROV
    Private Sub FrmBuscar2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.Icon
        Me.Text = "ObnoLiaPrecio (PrecioEx)"
        txBus.WatermarkText = "Buscar por Nombre..."
        txBus.Text = ""
        ' Fills the grid before the user types anything.
        sbBuscar()
        dgBus.ClearSelection()
        txBus.Focus()
    End Sub
    Private Sub FrmBuscar2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after Load, so oSaprov is reset to a new instance, and that instance is what
        ' oSaprov holds if the form closes without a pick.
        oSaprov = New cSAPROV
        txBus.Focus()
    End Sub
    Private Sub txBus_KeyUp(sender As Object, e As KeyEventArgs) Handles txBus.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
                e.SuppressKeyPress = True
            Case Keys.Enter
                e.SuppressKeyPress = True
                e.Handled = True
                sbBuscar()
                Return
            Case Keys.Down
                dgBus.Focus()
                If dgBus.Rows.Count > 0 Then
                    dgBus.CurrentCell = dgBus.Item(0, 0)
                End If
            Case Else
                Return
        End Select
    End Sub
    Private Sub sbBuscar()
        Dim lProv As List(Of cSAPROV)
        lProv = DataAccess.getLSAPROV(txBus.Text.ToUpper)
        GridFormatter.gridBuscar(dgBus, lProv)
        ' With no rows, a toast shows for 5000 ms and the box is cleared, so the next Enter
        ' searches without a filter.
        If dgBus.Rows.Count = 0 Then
            Call DevComponents.DotNetBar.ToastNotification.Show(Me, "Ningun Resultado", 5000, eToastPosition.TopCenter)
            txBus.Text = ""
        End If
    End Sub
    Private Sub dgBus_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgBus.CellClick
        ' A row whose first cell is empty cannot be picked, so the current cell goes back to the
        ' top and the highlight is cleared.
        If dgBus.CurrentRow IsNot Nothing AndAlso dgBus.Item(0, dgBus.CurrentRow.Index).Value = "" Then
            dgBus.CurrentCell = dgBus.Item(0, 0)
            dgBus.ClearSelection()
        End If

    End Sub
    Private Sub dgBus_DoubleClick(sender As Object, e As EventArgs) Handles dgBus.DoubleClick
        If dgBus.CurrentRow Is Nothing OrElse dgBus.Item(0, dgBus.CurrentRow.Index).Value = "" Then
            dgBus.ClearSelection()
            txBus.Focus()
            Return
        End If
        sbGuardarSeleccion()
    End Sub
    Private Sub dgBus_KeyDown(sender As Object, e As KeyEventArgs) Handles dgBus.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                e.Handled = True
                sbGuardarSeleccion()
        End Select
    End Sub
    Private Sub sbGuardarSeleccion()
        Try
            ' With no selected row, Item(0) throws; the catch only prints the error, so the form
            ' stays open and oSaprov keeps its old value.
            oSaprov = DirectCast(dgBus.SelectedRows.Item(0).DataBoundItem, cSAPROV)
            dgBus.ClearSelection()
            Me.Close()
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
End Class
