' Main window of the pricing application. On load it sets the Spanish culture, reads the
' configuration, builds the factor and amount display formats, checks the license and shows the
' company data, loads the active factor, embeds the item master form, and then enables each tab
' from the user's permissions. Each tab page hosts one child form, and every tab change closes all
' six child forms, reloads the active factor and embeds the form that belongs to the selected tab.
' State is shared through AppResources (configuration, license, permissions, current user) and
' AppState (formats, active factor, bindings).
Imports TalteRex.TXT
Imports TalteRex.MSG
Imports TalteRex.Licencias
Imports DevComponents.DotNetBar
Imports Pricing
Public Class FrmPpal
    Inherits DevComponents.DotNetBar.Metro.MetroForm
#Region "/* Variables */"
    ''' <summary>
    ''' Logging helper used for the load trace and for any exception caught during load.
    ''' </summary>
    Dim cuTxt As New Txt
    ''' <summary>
    ''' Runs the license query on load and again when the status label is double-clicked.
    ''' </summary>
    Dim cuLic As New Licencia
    ''' <summary>
    ''' Background colour given to the form on load.
    ''' </summary>
    Dim ccolor As Color = Color.FromArgb(0, 174, 255)
#End Region

#Region "/* Load Form */"
    Private Sub FrmPpal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cuTxt.TXTLog(My.Resources.Log_FrmPpal_Load)

        'Establece la Cultura del hilo
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-ES")
        ' An exception at any step below skips the rest, so no form is embedded in the item master
        ' tab; the menu permissions are applied after the block either way.
        Try
            'Icono del Sistema
            Me.Icon = My.Resources.Icon

            Me.BackColor = ccolor
            lbEmpre.ForeColor = Color.White

            'Establece los Colores el Color del fondo
            TabMaestroItems.BackColor = Color.White
            TabActualizacionMasiva.BackColor = Color.White
            TabActualizacionFactor.BackColor = Color.White

            'Carga Configuración
            AppResources.Config = DataAccess.getConfiguracion()
            ' Builds the factor display pattern from the configured decimal count, e.g.
            ' DecimalesFactor = 2 gives "0##.00".
            AppState.FactorFormat = String.Format("0{0}{1}", StrDup(AppResources.Config.DecimalesFactor, "#"), "." & StrDup(AppResources.Config.DecimalesFactor, "0"))
            ' Same pattern built from Decimales, e.g. 3 gives "0###.000".
            AppState.AmountFormat = String.Format("0{0}{1}", StrDup(AppResources.Config.Decimales, "#"), "." & StrDup(AppResources.Config.Decimales, "0"))

            'Establece Datos de Conexión
            AppResources.LicenseData.DatosProg.sConexObnolia = AppResources.Connection.sConexObnolia

            ' Sets the flag on the license data before the call, as the status double-click
            ' handler also does.
            AppResources.LicenseData.bVeriLic = True
            AppResources.LicenseResponse = cuLic.fnObnoLiaLic(AppResources.LicenseData)
            ' Fills the company and status labels from the license response.
            cableEmpresa(AppResources.LicenseResponse)

            'Carga Factor
            CargarFactor()

            'Carga Form Maestro de Item
            FrmMaestroItems.TopLevel = False
            ' Added without clearing the tab first, unlike SetFormControl, which runs on later tab
            ' switches.
            TabMaestroItems.Controls.Add(FrmMaestroItems)
            FrmMaestroItems.Show()
        Catch ex As Exception
            cuTxt.TXTLog(ex.Message)
        End Try

        'Permisos de Menu
        TabMaestroItems.Enabled = AppResources.Permissions.AccMaestroProducto
        TabActualizacionMasiva.Enabled = AppResources.Permissions.AccActualizacionMasiva
        TabActualizacionFactor.Enabled = AppResources.Permissions.AccActualizacionFactor
        TabRestaurarPrecios.Enabled = AppResources.Permissions.AccResturarPrecios
        TabHistoricoFactor.Enabled = AppResources.Permissions.AccHistoricoFactor
        TabActFactorTran.Enabled = AppResources.Permissions.AccActFactorCompras

        ' Only the user whose code is "admin" keeps the settings button, which opens the
        ' configuration dialog and reloads permissions.
        If AppResources.CurrentUser.CodUsua <> "admin" Then
            Me.SettingsButtonVisible = False
        End If
    End Sub
#End Region

#Region "/* Shown */"
    Private Sub FrmPpal_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
    End Sub
#End Region

#Region "/* Click en el Taba de Pricipal - Carga de Forms */"
    'Carga Form en el TAB 
    Private Sub MetroTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroTab.SelectedIndexChanged
        If MetroTab.SelectedIndex >= 0 Then
            Try
                ' The try block keeps a failure while reading the tab name for the debug output
                ' from stopping the switch.
                Debug.Print(MetroTab.SelectedTab.Name)
            Catch ex As Exception
            End Try
            ' Closing every child form first leaves at most one live form across the tabs; the
            ' default form instances give a new form on their next use once the closed one is
            ' disposed.
            FrmMaestroItems.Close()
            FrmCargaMasiva.Close()
            FrmActualizarFactor.Close()
            FrmActFactorTransaccion.Close()
            FrmRestaurarPrecios.Close()
            FrmHistoricoFactor.Close()
            ' The factor is reloaded on every switch. If its amount is not positive, CargarFactor
            ' sets the selection to the first tab, which raises this handler again before the
            ' Select below runs.
            CargarFactor()

            Select Case MetroTab.SelectedTab.Name
                Case "TabMaestroItems"
                    TabMaestroItems.BackColor = Color.White

                    'Carga Form Maestro de Item
                    Call SetFormControl(TabMaestroItems, FrmMaestroItems)
                Case "TabActualizacionFactor"
                    TabActualizacionFactor.BackColor = Color.White
                    Call SetFormControl(TabActualizacionFactor, FrmActualizarFactor)
                Case "TabActualizacionMasiva"
                    TabActualizacionMasiva.BackColor = Color.White
                    Call SetFormControl(TabActualizacionMasiva, FrmCargaMasiva)
                Case "TabActFactorTran"
                    TabActFactorTran.BackColor = Color.White
                    Call SetFormControl(TabActFactorTran, FrmActFactorTransaccion)
                Case "TabRestaurarPrecios"
                    TabRestaurarPrecios.BackColor = Color.White
                    Call SetFormControl(TabRestaurarPrecios, FrmRestaurarPrecios)
                Case "TabHistoricoFactor"
                    Call SetFormControl(TabHistoricoFactor, FrmHistoricoFactor)
                Case "TabActFactorTran"
                    Call SetFormControl(TabActFactorTran, FrmActFactorTransaccion)
            End Select
        End If
    End Sub
#End Region

#Region "/* Carga de Factor Activo */"
    ''' <summary>
    ''' Reads the active factor and binds it for the child forms. If Monto is 0 or negative, for
    ''' example 0, a toast shows for 5 seconds and the first tab is selected.
    ''' </summary>
    Private Sub CargarFactor()
        AppState.ActiveFactor = DataAccess.getFactor()
        AppState.Bindings.DataSource = AppState.ActiveFactor
        If AppState.ActiveFactor.Monto <= 0 Then
            Dim Mensaje As String = My.Resources.Msg_FrmPpal_CargarFactor_NoTieneFactor
            ToastNotification.Show(Me, Mensaje, 5, eToastPosition.BottomRight)
            Me.MetroTab.SelectedIndex = 0
        End If
    End Sub
#End Region

#Region "/* Close Form */"
    ''' <summary>
    ''' Closing the main window also closes the login form.
    ''' </summary>
    Private Sub FrmPpal_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        FrmLogin.Close()
    End Sub
#End Region

#Region "/* Da Formato de ObnoLia a la Licencia */"
    ''' <summary>
    ''' Shows the licensed company name and the full license details from a license response.
    ''' </summary>
    Private Sub cableEmpresa(c As cRespLicencia)
        lbEmpre.Text = c.RazonSocial
        lbStatus.Text = c.DatosCompletos
    End Sub
#End Region

#Region "/* Label Doble Click = Actualiza Status de la Licencia - Nuevo Botón */"
    Private Sub lbEmpre_DoubleClick(sender As Object, e As EventArgs) Handles lbEmpre.DoubleClick

    End Sub


    ''' <summary>
    ''' Queries the license again on demand and refreshes the labels. The wait cursor stays until
    ''' the expiry toast has been shown.
    ''' </summary>
    Private Sub lbStatus_DoubleClick(sender As Object, e As EventArgs) Handles lbStatus.DoubleClick
        Cursor = Cursors.WaitCursor
        AppResources.LicenseData.bVeriLic = True
        Dim Ret As cRespLicencia = cuLic.fnObnoLiaLic(AppResources.LicenseData)
        AppResources.LicenseData.bVeriLic = True

        cableEmpresa(Ret)

        ' The resource message takes the license expiry date as its first placeholder.
        Dim msgLic As String = String.Format(My.Resources.Msg_ObnoLiaLicenciaObtenida, Ret.FechaVenc)
        Dim aaa = ToastNotification.Show(Me, msgLic, 3, eToastPosition.TopCenter)

        Cursor = Cursors.Default
    End Sub
#End Region

#Region "/* Carga los Permisos */"
    ''' <summary>
    ''' The dialog is modal, so permissions are reloaded for the current user only after it closes.
    ''' </summary>
    Private Sub FrmPpal_SettingsButtonClick(sender As Object, e As EventArgs) Handles Me.SettingsButtonClick
        FrmConf.ShowDialog()
        AppResources.Permissions = AppResources.Connection.getPermisos(Of cPermisos)(AppResources.CurrentUser.CodUsua)
    End Sub
#End Region

#Region "/* ~ Set Control */"
    ''' <summary>
    ''' Replaces whatever the tab page holds with the given form. TopLevel must be False before a
    ''' form can be added as a child control.
    ''' </summary>
    Private Sub SetFormControl(ByRef ControlTab As System.Windows.Forms.TabPage, ByVal ControlAInsertar As System.Windows.Forms.Form)
        ControlTab.Controls.Clear()
        ControlAInsertar.TopLevel = False
        ControlTab.Controls.Add(ControlAInsertar)
        ControlAInsertar.Show()
    End Sub
#End Region
End Class
