Imports System.Reflection
Imports Pricing

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lo que comparten las pruebas: el programa instalado en la base de reemplazo, un usuario con su
''' sesion, la licencia puesta por la prueba, y las respuestas a los cuadros de mensaje.
''' </summary>
Public Module Apoyo
    Private _instalado As Boolean

    ''' <summary>
    ''' Instala el programa una vez (DataAccess.CrearInicial) y abre la sesion del usuario como lo
    ''' hace el acceso, con los dias de licencia que pone la prueba.
    ''' </summary>
    Public Sub Sesion(Optional ByVal sUsuario As String = "admin")
        If Not _instalado Then
            DataAccess.CrearInicial()
            _instalado = True
        End If
        AppResources.CurrentUser = AppResources.Connection.getUsuario(sUsuario)
        AppResources.Permissions = AppResources.Connection.getPermisos(Of cPermisos)(sUsuario)
        AppResources.Config = DataAccess.getConfiguracion()
        AppState.ActiveFactor = DataAccess.getFactor()
        AppState.Bindings.DataSource = AppState.ActiveFactor
        AppResources.LicenseResponse.DiasLicencia = 100
    End Sub

    ''' <summary>
    ''' Ejecuta la accion respondiendo cada cuadro de mensaje que abra con el boton del resultado
    ''' dado; devuelve cuantos respondio.
    ''' </summary>
    Public Function Responder(ByVal accion As Action, Optional ByVal respuesta As DialogResult = DialogResult.OK) As Integer
        Dim n As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                                       Dim b = f.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.DialogResult = respuesta)
                                       If b IsNot Nothing Then b.PerformClick() Else f.DialogResult = respuesta
                                       n += 1
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            accion()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return n
    End Function

    ''' <summary>
    ''' Llama un manejador de eventos privado del formulario, como lo haria el evento.
    ''' </summary>
    Public Sub Evento(ByVal frm As Object, ByVal sMetodo As String, ByVal sender As Object, ByVal e As EventArgs)
        frm.GetType().GetMethod(sMetodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(frm, {sender, e})
    End Sub

    ''' <summary>
    ''' Un control del formulario por su nombre.
    ''' </summary>
    Public Function Ctl(Of T As Control)(ByVal frm As Control, ByVal sNombre As String) As T
        Return CType(frm.Controls.Find(sNombre, True).First(), T)
    End Function

    ''' <summary>
    ''' Lee un campo privado del formulario.
    ''' </summary>
    Public Function Campo(ByVal frm As Object, ByVal sCampo As String) As Object
        Return frm.GetType().GetField(sCampo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(frm)
    End Function
End Module
