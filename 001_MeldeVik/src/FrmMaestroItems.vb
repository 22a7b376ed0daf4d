' Partial designer-side part of a Metro form that holds its disposal logic, three editor controls
' and the list and search state, which is read from numeric table lookups and the application's
' current bindings when the form is created.
Imports TalteRex
Imports DevComponents.DotNetBar
Imports Newtonsoft.Json
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMaestroItems
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents diCostAct As DevComponents.Editors.DoubleInput
    Friend WithEvents diCostAnt As DevComponents.Editors.DoubleInput
    Friend WithEvents lbCodBar As DevComponents.DotNetBar.LabelX

    Dim _items As List(Of cItems)
    Dim _itemsBindingSource As New BindingSource
    Dim _itemBindingSource As New BindingSource
    ''' <summary>
    ''' Search criteria start with every text filter empty; only the row multiplier comes from the
    ''' number table.
    ''' </summary>
    Private _itemSearch As cBuscarItems = New cBuscarItems With {.RowsMult = CShort(Pricing.NumberTable.GetNumber(13272)), .Todo = "", .Marca = "", .Refere = "", .Codigo = ""}
    Private _rowsMult As Short = CShort(Pricing.NumberTable.GetNumber(13276))
    Private _ordenCodigo As Boolean = Pricing.NumberTable.GetNumber(13280) <> 0
    ''' <summary>
    ''' CType throws if the current data source is some other type.
    ''' </summary>
    Private _currentFactor As cFactor = CType(Pricing.AppState.Bindings.DataSource, cFactor)
    Private _barcodeSearch As Boolean = Pricing.NumberTable.GetNumber(13284) <> 0


    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the state above is set before any
    ''' control exists.
    ''' </summary>
    Public Sub New()
        ' Llamada requerida por el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

End Class
