Imports DevComponents.DotNetBar
Imports Pricing

Public Class FrmActFactorTransaccion

    Private oSaprov As New cSAPROV
    Private EI_Transaccion As Object = {"COD_ENTRADA", "COD_SALIDA"}
    ''' <summary>
    ''' Read once when the form is built; its Monto seeds the factor editor on load and is later
    ''' sent to the update alongside the edited factor.
    ''' </summary>
    Private oFactor As cFactor = AppState.Bindings.DataSource
    Private bsTransacciones As New BindingSource
    Private Sub FrmActFactorTransaccion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The combo binds Codigo as its value, so SelectedValue is the code string ("COD_ENTRADA"
        ' or "COD_SALIDA") that the lookup and the update receive.
        Dim oLista As New List(Of TalteRex.cItemGenerico) From {
            TalteRex.cItemGenerico.add("COD_ENTRADA", "Entrada"),
            TalteRex.cItemGenerico.add("COD_SALIDA", "Salida")}

        With cbTransaccion
            .ValueMember = "Codigo"
            .DisplayMember = "Descripcion"
            .DataSource = oLista
        End With

        oSaprov = New cSAPROV
        diFactor.Value = Convert.ToDouble(oFactor.Monto)
        Dim oNewData As New List(Of cSAITEMCOM)
        ' An empty list formats the grid with its columns but no rows until a preview is run.
        GridFormatter.Saitem(dgvSaitem, oNewData)
        lbProvDescrip.Text = ""

        ' Equal-precedence comparisons group left to right, so this reads (DiasLicencia > 1) =
        ' False: with 1 day left the lookup, preview and update controls are hidden, while with 2
        ' they stay.
        If AppResources.LicenseResponse.DiasLicencia > 1 = False Then
            txCodProv.Visible = False
            ViewButton.Visible = False
            btActualizar.Visible = False
        End If


    End Sub
    Private Sub txCodProv_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txCodProv.KeyDown
        ' Any key clears the description, so a typed code counts as a supplier only after F1 or
        ' the search fills the description again.
        lbProvDescrip.Text = ""

        If (e.KeyCode = Keys.F1) Then
            oSaprov = New cSAPROV
            e.Handled = True
            If txCodProv.Text.Length > 0 Then
                ' With an empty code the lookup is skipped and the fields take the values of a
                ' freshly created cSAPROV.
                oSaprov = DataAccess.getSAPROV(txCodProv.Text)
            End If
            txCodProv.Text = oSaprov.CodProv
            lbProvDescrip.Text = oSaprov.Descrip
        ElseIf e.KeyCode = Keys.F3 Then
            BuscarProveedor()
        ElseIf e.KeyCode = Keys.Escape Then
            oSaprov = New cSAPROV
            txCodProv.Text = oSaprov.CodProv
            lbProvDescrip.Text = oSaprov.Descrip
        End If

    End Sub
    Private Sub ViewButton_Click(sender As Object, e As System.EventArgs) Handles ViewButton.Click
        ' A nonempty description stands in for "supplier confirmed", since only a lookup or search
        ' sets it.
        If diFactor.Value > 0 And txNumeroD.Text.Length > 0 And lbProvDescrip.Text.Length > 0 Then
            Dim SaITEMCOM As List(Of cSAITEMCOM)
            SaITEMCOM = DataAccess.getSAITEMCOM(cbTransaccion.SelectedValue, txCodProv.Text, txNumeroD.Text, diFactor.Value, True)
            GridFormatter.Saitem(dgvSaitem, SaITEMCOM)
            ' The update is offered only when the preview returned at least one line.
            btActualizar.Enabled = SaITEMCOM.Count > 0
        End If
    End Sub
    Private Sub FrmActFactorTransaccion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            ' Enter is swallowed and turned into Tab so that it moves focus between fields.
            SendKeys.Send("{TAB}")
        ElseIf e.KeyChar = ChrW(Keys.Delete) Then

        End If
    End Sub
    Private Sub btProv_Click(sender As Object, e As System.EventArgs) Handles btProv.Click
        BuscarProveedor()
    End Sub
    Private Sub BuscarProveedor()
        txCodProv.Text = ""
        lbProvDescrip.Text = ""
        ' After the modal search closes, its oSaprov is read back, and Nothing leaves both
        ' supplier fields empty.
        FrmBuscar2.ShowDialog()
        Dim oProv As cSAPROV = FrmBuscar2.oSaprov
        If oProv IsNot Nothing Then
            txCodProv.Text = oProv.CodProv
            lbProvDescrip.Text = oProv.Descrip
            txNumeroD.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Any change to the transaction type, factor, supplier or document number drops the preview
    ''' and disables the update, so the update never runs on lines that no longer match the inputs.
    ''' </summary>
    Private Sub Actualizado(sender As Object, e As EventArgs) Handles cbTransaccion.SelectedIndexChanged, diFactor.ValueChanged, txCodProv.TextChanged, txNumeroD.TextChanged
        GridFormatter.Saitem(dgvSaitem, New List(Of cSAITEMCOM))
        btActualizar.Enabled = False
    End Sub
    Private Sub btActualizar_Click(sender As Object, e As System.EventArgs) Handles btActualizar.Click
        Dim result As MsgBoxResult = MsgBox("Confirma actualizar FACTOR de INVENTARIO de Docuento ?", MsgBoxStyle.YesNo, "")
        If result = MsgBoxResult.Yes Then
            ' Sends exactly the previewed lines shown in the grid, together with both the new
            ' factor and the original Monto.
            Dim oItems As List(Of cSAITEMCOM) = dgvSaitem.DataSource
            Dim oResp As TalteRex.cRespTran = DataAccess.putActCompras(cbTransaccion.SelectedValue, txCodProv.Text, txNumeroD.Text, diFactor.Value, oFactor.Monto, oItems)

            Dim mensaje As String = "Documento Actualizado"
            ' Only EsError decides the message shown; nothing else in the response is used.
            If oResp.EsError Then
                mensaje = "**ERROR** No es posible actualizar Documento"
            End If
            ToastNotification.Show(Me, _
                                    mensaje, _
                                    1500, eToastPosition.MiddleCenter)
        End If

    End Sub

End Class
