Imports DevComponents.DotNetBar
Imports Pricing

Public Class FrmLogin

    ''' <summary>
    ''' Gates the configuration dialog for both the Enter key and the settings button. It starts
    ''' from RecFrm.LoginValido and is recomputed after each successful password check.
    ''' </summary>
    Dim LoginValido As Boolean = True
    ''' <summary>
    ''' Holds the name whose password last matched. BtAcep_Click proceeds only while the user box
    ''' still equals it, so editing the name after verification blocks acceptance.
    ''' </summary>
    Private UsuarioVerificado As String = Nothing
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        LoginValido = RecFrm.LoginValido

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub FrmLogin_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing the login window also closes FrmConf.
        FrmConf.Close()
    End Sub

    Private Sub FrmLogin_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.Icon

        ' The connection is opened before CrearInicial and before any key handler queries users or
        ' passwords.
        AppResources.Connection.Conexion()

        DataAccess.CrearInicial()

        Me.SettingsButtonVisible = False


    End Sub


    Private Sub FrmLogin_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter And LoginValido Then
            FrmConf.ShowDialog()
        End If
    End Sub

    Private Sub txUsuario_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txUsuario.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            ' Pressing Enter looks up the typed name. Only a known user enables the password box;
            ' an unknown one clears the name.
            Dim oUsu As TalteRex.cUsuario = AppResources.Connection.getUsuario(txUsuario.Text)
            If oUsu IsNot Nothing Then
                txPassword.Enabled = True
                txPassword.Text = ""
                txPassword.Focus()
            Else
                Dim MsgApertura As String = "Usuario no registrado."
                ToastNotification.Show(Me, MsgApertura, 1)
                txUsuario.Text = ""
            End If
        Else
            ' Any other key voids the earlier verification and clears the password, so a changed
            ' name must pass Enter and password again. LoginValido is also set back to True.
            BtAcep.Enabled = False
            UsuarioVerificado = Nothing
            txPassword.Text = ""
            LoginValido = True
        End If

    End Sub

    Private Sub txPassword_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txPassword.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            Dim sPasswordReal As String = AppResources.Connection.getPasswordReal(txUsuario.Text)

            ' The typed text is upper-cased before comparing, so typing "abc" is compared as
            ' "ABC".
            If sPasswordReal <> UCase(txPassword.Text) Then
                UsuarioVerificado = Nothing
                BtAcep.Enabled = False
                Dim MsgApertura As String = "Password invalido."
                ToastNotification.Show(Me, MsgApertura, 2)
                txPassword.Text = ""
            Else
                ' Admin and AdminCntb always get LoginValido True, while other users take
                ' RecFrm.LoginValido.
                If (txUsuario.Text = Usuario.Admin) Or _
                   (txUsuario.Text = Usuario.AdminCntb) Then
                    LoginValido = True
                Else
                    LoginValido = RecFrm.LoginValido
                End If
                UsuarioVerificado = txUsuario.Text
                BtAcep.Enabled = True
                BtAcep.Focus()
            End If
        End If

    End Sub

    Private Sub BtAcep_Click(sender As System.Object, e As System.EventArgs) Handles BtAcep.Click
        ' This stops acceptance when no password matched or the name changed since it did.
        If UsuarioVerificado Is Nothing OrElse txUsuario.Text <> UsuarioVerificado Then
            BtAcep.Enabled = False
            UsuarioVerificado = Nothing
            txPassword.Text = ""
            Exit Sub
        End If
        AppResources.CurrentUser = AppResources.Connection.getUsuario(UsuarioVerificado)
        If AppResources.CurrentUser IsNot Nothing Then
            ' Permissions are loaded for the user's CodUsua. Without Save, the main form is not
            ' opened and the login stays visible.
            AppResources.Permissions = AppResources.Connection.getPermisos(Of cPermisos)(AppResources.CurrentUser.CodUsua)
            If Not AppResources.Permissions.Save Then
                Dim MsjError As String = "Nivel de acceso denegado..."
                ToastNotification.Show(Me, MsjError, 4)
            Else
                ' ShowDialog blocks until FrmPpal closes, while the login stays hidden.
                Me.Hide()
                FrmPpal.ShowDialog()
            End If
           
        End If
    End Sub

    Private Sub BtCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtCancel.Click
        ' Cancel closes the form only when both boxes are empty; otherwise it clears them and
        ' refocuses the user box.
        If txUsuario.Text = "" And txPassword.Text = "" Then
            Me.Close()
        End If
        txUsuario.Text = ""
        txPassword.Text = ""
        txUsuario.Focus()

    End Sub

   
    Private Sub FrmLogin_SettingsButtonClick(sender As Object, e As EventArgs) Handles Me.SettingsButtonClick
        If LoginValido Then
            FrmConf.ShowDialog()
        End If

    End Sub
   
    Private Sub FrmLogin_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Parameters runs once the form is first displayed, after Load has opened the connection.
        Parameters()
    End Sub

    Private Sub Parameters()

    End Sub
End Class
