Imports System.Data
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports TalteRex
Imports MetroSuite


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmCargaMasiva
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents btProv As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents msVerificarCostos As MetroSwitch
    Friend WithEvents cbTransaccion As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX40 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents msInfoUltimaCompra As MetroSwitch

#Region " SECCION PRIVADA "
    Private _currentSupplier As New cSAPROV
    Private _itemSearch As cBuscarItems
    Private _exportTable As DataTable
    Private _applyPrices As Boolean
    Private _updateCosts As Boolean
    Private _processedCount As Integer
    ''' <summary>
    ''' These lists have no initializer and are Nothing when the form is built, so code that reads
    ''' them must run after they are assigned.
    ''' </summary>
    Private _originalItems As List(Of cItems)
    Private _inputItems As List(Of cItems)
    Private _workbookPath As String = ""
    Private _importMessage As String = ""
    ''' <summary>
    ''' Evaluated once per form instance, when field initializers run ahead of InitializeComponent
    ''' in the constructor, so the count is fixed from that point unless the field is assigned
    ''' again.
    ''' </summary>
    Private _differentItemsCount As Integer = Pricing.NumberTable.GetValue(9788)
    Private _auditItems As List(Of cItems)
    Private _failedItems As List(Of cItems)
    Private _pricesToUpdate As New cPrecios
    Private _supplierBindingSource As New BindingSource
    Private _locationBindingSource As New BindingSource

    'Hilos
    Private _exportWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' This worker, the export worker above and the file worker below are separate instances. One
    ''' being busy doesn't block the others, but calling RunWorkerAsync on a worker whose IsBusy is
    ''' still True throws InvalidOperationException.
    ''' </summary>
    Private _priceUpdateWorker As New System.ComponentModel.BackgroundWorker
    Private _fileWorker As New System.ComponentModel.BackgroundWorker
#End Region

    ''' <summary>
    ''' Controls must exist before any code touches them, so nothing should run ahead of
    ''' InitializeComponent here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar anulaciones de formulario reemplace a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are only released on an explicit Dispose, not from a finalizer, and
            ' _components is Nothing when no designer component was added.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
