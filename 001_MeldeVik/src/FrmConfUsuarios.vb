Option Compare Text
Imports DevComponents.DotNetBar
Imports Pricing

Public Class FrmConfUsuarios

#Region "Variables"
    'Adaptadora con la quien se comunica el formulario
    Dim bsUsuarios As New BindingSource
    Dim bsPermisos As New BindingSource
#End Region

#Region "Constructor"
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().


    End Sub

    Private Sub FrmConfUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.Icon

        ' The user list from the connection becomes the combo's source through bsUsuarios, so the
        ' combo and lbUsua follow the same current user.
        bsUsuarios.DataSource = AppResources.Connection.getUsuarios()
        cbUser.DisplayMember = "User"
        cbUser.DataSource = bsUsuarios

        ' The bindings are added only once, because adding a second binding for the same control
        ' property throws; each checkbox is bound by property name to whatever cPermisos object
        ' bsPermisos holds.
        If (lbUsua.DataBindings.Count = 0) Then
            lbUsua.DataBindings.Add("Text", bsUsuarios, "User")
            ckMaestroProducto.DataBindings.Add("Checked", bsPermisos, "AccMaestroProducto")
            ckOcultarCostos.DataBindings.Add("Checked", bsPermisos, "AccOcultarCostos")
            ckNoModificarMaestroProducto.DataBindings.Add("Checked", bsPermisos, "AccNoModificarMaestroItem")
            ckActFactorCompras.DataBindings.Add("Checked", bsPermisos, "AccActFactorCompras")
            ckActualizacionMasiva.DataBindings.Add("Checked", bsPermisos, "AccActualizacionMasiva")
            ckActualizacionFactor.DataBindings.Add("Checked", bsPermisos, "AccActualizacionFactor")
            ckResturarPrecios.DataBindings.Add("Checked", bsPermisos, "AccResturarPrecios")
            ckResturarPreciosCompras.DataBindings.Add("Checked", bsPermisos, "AccResturarPreciosCompras")
            ckActualizarCostos.DataBindings.Add("Checked", bsPermisos, "AccActualizarCostos")
            ckActualizarLotes.DataBindings.Add("Checked", bsPermisos, "AccActualizarLotes")
            ckHistoricoFactor.DataBindings.Add("Checked", bsPermisos, "AccHistoricoFactor")
        End If
    End Sub

    Private Sub FrmConfUsuarios_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' FrmPpal is enabled again whichever way this window closes.
        FrmPpal.Enabled = True
    End Sub

#End Region

#Region "Eventos"

    Private Sub BtAcep_Click(sender As Object, e As EventArgs) Handles BtAcep.Click
        Dim strMsg = "Usuario no actualizado"
        ' If SelectedValue is Nothing, the null-conditional chain yields Nothing and the If treats
        ' it as false; And does not short-circuit, so lbUsua.Text.Length is evaluated either way.
        If (cbUser?.SelectedValue?.ToString.Length > 0) And lbUsua.Text.Length > 0 Then
            ' The object saved is the one the checkboxes are bound to, flagged with Save before
            ' being sent under the combo's text; only a positive return from putPermisos counts as
            ' success.
            Dim oPermisos = CType(bsPermisos.DataSource, cPermisos)
            oPermisos.Save = True
            If (AppResources.Connection.putPermisos(cbUser.Text, oPermisos) > 0) Then
                strMsg = "Usuario Actualizado"
            End If
        End If
        ' The toast lasts 2000 ms and shows the failure text unless every step above succeeded.
        DevComponents.DotNetBar.ToastNotification.Show(Me, strMsg, 2000)
    End Sub

    Private Sub BtCancel_Click(sender As Object, e As EventArgs) Handles BtCancel.Click
        ' Cancel works in two presses: with a user shown it clears the form, and once the combo
        ' text and label are both empty it closes the window.
        If cbUser.Text = "" And lbUsua.Text = "" Then
            Me.Close()
        Else
            ' A blank cPermisos resets every bound checkbox before the selection is cleared.
            bsPermisos.DataSource = New cPermisos
            cbUser.SelectedIndex = -1
            lbUsua.Text = ""
        End If
    End Sub

    Private Sub cbUser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbUser.SelectedIndexChanged

        Try
            If (cbUser.SelectedIndex >= 0) Then
                ' The first element of the selected item is the key for loading permissions, while
                ' saving uses the combo's text.
                bsPermisos.DataSource = AppResources.Connection.getPermisos(Of cPermisos)(cbUser.SelectedItem(0))
            End If
            BtAcep.Enabled = True
        Catch ex As Exception
            ' If loading fails, the checkboxes bind to a blank permission set instead of keeping
            ' the previous user's values, and Accept stays off so the blank set is not saved.
            bsPermisos.DataSource = New cPermisos
            BtAcep.Enabled = False
            ToastNotification.Show(Me, "No se pudieron leer los permisos del usuario", 2000)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' A double-click copies the listed checkbox states into the bound cPermisos; ckOcultarCostos,
    ''' ckNoModificarMaestroProducto and ckActFactorCompras are not copied here and keep only what
    ''' their bindings wrote.
    ''' </summary>
    Private Sub FrmConfUsuarios_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
        Dim oPermisos = CType(bsPermisos.DataSource, cPermisos)
        With oPermisos
            .AccMaestroProducto = (ckMaestroProducto.Checked = True)
            .AccActualizacionMasiva = (ckActualizacionMasiva.Checked = True)
            .AccActualizacionFactor = (ckActualizacionFactor.Checked = True)
            .AccResturarPrecios = ckResturarPrecios.Checked = True
            .AccResturarPrecios = (ckResturarPrecios.Checked = True)
            .AccResturarPreciosCompras = (ckResturarPreciosCompras.Checked = True)
            .AccActualizarCostos = (ckActualizarCostos.Checked = True)
            .AccActualizarLotes = (ckActualizarLotes.Checked = True)
            .AccHistoricoFactor = (ckHistoricoFactor.Checked = True)
        End With
        ' Assigning the object again makes every binding re-read its values from it.
        bsPermisos.DataSource = oPermisos
    End Sub
End Class
