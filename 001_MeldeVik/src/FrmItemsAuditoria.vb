''' <summary>
''' Shows the audit items in a grid and copies a selected cell's text to the clipboard on click; the
''' caller must set lItemsAuditoria before the form loads.
''' </summary>
Public Class FrmItemsAuditoria
    Public lItemsAuditoria As List(Of cItems)

    Private Sub FrmItemsAuditoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only four fields per item reach the grid, and Comment appears as the Value column.
        Dim lItemsNuevo = lItemsAuditoria.Select(Function(u) New With {u.CodProd, u.Descrip, u.ErrorDescrip, .Value = u.Comment}).ToList
        GridFormatter.gridItemsAuditoria(dgItemsAuditoria, lItemsNuevo)
    End Sub

    Private Sub dgItemsAuditoria_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgItemsAuditoria.CellContentClick

        Try

            ' Reads index 2 of the selection; any exception is swallowed below, so no toast
            ' appears.
            My.Computer.Clipboard.SetText(CStr(dgItemsAuditoria.SelectedCells(2).Value))
            Dim Mensaje As String = "Copiado al Portapapeles."
            ' The toast stays for 3000 ms.
            Dim result As IntPtr = DevComponents.DotNetBar.ToastNotification.Show(Me, Mensaje, 3000)

        Catch ex As Exception

        End Try



    End Sub
End Class
