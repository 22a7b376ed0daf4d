<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfUsuarios
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ckHistoricoFactor = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckActualizarLotes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckActualizarCostos = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ckResturarPrecios = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckActualizacionFactor = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckActualizacionMasiva = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckMaestroProducto = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cbUser = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lbUsua = New DevComponents.DotNetBar.LabelX()
        Me.BtCancel = New DevComponents.DotNetBar.ButtonX()
        Me.BtAcep = New DevComponents.DotNetBar.ButtonX()
        Me.ckNoModificarMaestroProducto = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckOcultarCostos = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckResturarPreciosCompras = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckActFactorCompras = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.SuspendLayout()
        '
        'ckHistoricoFactor
        '
        Me.ckHistoricoFactor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckHistoricoFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckHistoricoFactor.ForeColor = System.Drawing.Color.Black
        Me.ckHistoricoFactor.Location = New System.Drawing.Point(249, 147)
        Me.ckHistoricoFactor.Name = "ckHistoricoFactor"
        Me.ckHistoricoFactor.Size = New System.Drawing.Size(213, 23)
        Me.ckHistoricoFactor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckHistoricoFactor.TabIndex = 14
        Me.ckHistoricoFactor.Text = "Historico Factor Empaque"
        '
        'ckActualizarLotes
        '
        Me.ckActualizarLotes.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActualizarLotes.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActualizarLotes.ForeColor = System.Drawing.Color.Black
        Me.ckActualizarLotes.Location = New System.Drawing.Point(249, 118)
        Me.ckActualizarLotes.Name = "ckActualizarLotes"
        Me.ckActualizarLotes.Size = New System.Drawing.Size(213, 23)
        Me.ckActualizarLotes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckActualizarLotes.TabIndex = 13
        Me.ckActualizarLotes.Text = "Actualización Lotes"
        '
        'ckActualizarCostos
        '
        Me.ckActualizarCostos.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActualizarCostos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActualizarCostos.ForeColor = System.Drawing.Color.Black
        Me.ckActualizarCostos.Location = New System.Drawing.Point(249, 89)
        Me.ckActualizarCostos.Name = "ckActualizarCostos"
        Me.ckActualizarCostos.Size = New System.Drawing.Size(213, 23)
        Me.ckActualizarCostos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckActualizarCostos.TabIndex = 12
        Me.ckActualizarCostos.Text = "Actualización de Costos"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(15, 36)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(121, 23)
        Me.LabelX1.TabIndex = 60
        Me.LabelX1.Text = "Privilegios"
        '
        'ckResturarPrecios
        '
        Me.ckResturarPrecios.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckResturarPrecios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckResturarPrecios.ForeColor = System.Drawing.Color.Black
        Me.ckResturarPrecios.Location = New System.Drawing.Point(248, 60)
        Me.ckResturarPrecios.Name = "ckResturarPrecios"
        Me.ckResturarPrecios.Size = New System.Drawing.Size(214, 23)
        Me.ckResturarPrecios.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckResturarPrecios.TabIndex = 5
        Me.ckResturarPrecios.Text = "Restaurar Precios"
        '
        'ckActualizacionFactor
        '
        Me.ckActualizacionFactor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActualizacionFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActualizacionFactor.ForeColor = System.Drawing.Color.Black
        Me.ckActualizacionFactor.Location = New System.Drawing.Point(15, 115)
        Me.ckActualizacionFactor.Name = "ckActualizacionFactor"
        Me.ckActualizacionFactor.Size = New System.Drawing.Size(226, 23)
        Me.ckActualizacionFactor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckActualizacionFactor.TabIndex = 2
        Me.ckActualizacionFactor.Text = "Act. Factor"
        '
        'ckActualizacionMasiva
        '
        Me.ckActualizacionMasiva.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActualizacionMasiva.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActualizacionMasiva.ForeColor = System.Drawing.Color.Black
        Me.ckActualizacionMasiva.Location = New System.Drawing.Point(15, 89)
        Me.ckActualizacionMasiva.Name = "ckActualizacionMasiva"
        Me.ckActualizacionMasiva.Size = New System.Drawing.Size(226, 23)
        Me.ckActualizacionMasiva.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckActualizacionMasiva.TabIndex = 1
        Me.ckActualizacionMasiva.Text = "Act. Masiva"
        '
        'ckMaestroProducto
        '
        Me.ckMaestroProducto.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckMaestroProducto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckMaestroProducto.ForeColor = System.Drawing.Color.Black
        Me.ckMaestroProducto.Location = New System.Drawing.Point(15, 60)
        Me.ckMaestroProducto.Name = "ckMaestroProducto"
        Me.ckMaestroProducto.Size = New System.Drawing.Size(226, 23)
        Me.ckMaestroProducto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckMaestroProducto.TabIndex = 0
        Me.ckMaestroProducto.Text = "Maestro de Producto"
        '
        'cbUser
        '
        Me.cbUser.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbUser.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbUser.DisplayMember = "Text"
        Me.cbUser.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbUser.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cbUser.ForeColor = System.Drawing.Color.Black
        Me.cbUser.FormattingEnabled = True
        Me.cbUser.ItemHeight = 16
        Me.cbUser.Location = New System.Drawing.Point(153, 12)
        Me.cbUser.Name = "cbUser"
        Me.cbUser.Size = New System.Drawing.Size(154, 22)
        Me.cbUser.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cbUser.TabIndex = 200
        Me.cbUser.WatermarkText = "Buscar..."
        '
        'lbUsua
        '
        Me.lbUsua.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbUsua.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbUsua.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUsua.ForeColor = System.Drawing.Color.Black
        Me.lbUsua.Location = New System.Drawing.Point(15, 13)
        Me.lbUsua.Name = "lbUsua"
        Me.lbUsua.Size = New System.Drawing.Size(121, 23)
        Me.lbUsua.TabIndex = 65
        '
        'BtCancel
        '
        Me.BtCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.BtCancel.Location = New System.Drawing.Point(231, 190)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(110, 30)
        Me.BtCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtCancel.TabIndex = 16001
        Me.BtCancel.Text = "CANCELAR"
        '
        'BtAcep
        '
        Me.BtAcep.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtAcep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtAcep.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.BtAcep.Location = New System.Drawing.Point(348, 190)
        Me.BtAcep.Name = "BtAcep"
        Me.BtAcep.Size = New System.Drawing.Size(110, 30)
        Me.BtAcep.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtAcep.TabIndex = 16000
        Me.BtAcep.Text = "ACEPTAR"
        '
        'ckNoModificarMaestroProducto
        '
        Me.ckNoModificarMaestroProducto.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckNoModificarMaestroProducto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckNoModificarMaestroProducto.ForeColor = System.Drawing.Color.Black
        Me.ckNoModificarMaestroProducto.Location = New System.Drawing.Point(15, 144)
        Me.ckNoModificarMaestroProducto.Name = "ckNoModificarMaestroProducto"
        Me.ckNoModificarMaestroProducto.Size = New System.Drawing.Size(226, 23)
        Me.ckNoModificarMaestroProducto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckNoModificarMaestroProducto.TabIndex = 3
        Me.ckNoModificarMaestroProducto.Text = "No Modificar Maestro Producto"
        '
        'ckOcultarCostos
        '
        Me.ckOcultarCostos.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckOcultarCostos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckOcultarCostos.ForeColor = System.Drawing.Color.Black
        Me.ckOcultarCostos.Location = New System.Drawing.Point(249, 174)
        Me.ckOcultarCostos.Name = "ckOcultarCostos"
        Me.ckOcultarCostos.Size = New System.Drawing.Size(213, 23)
        Me.ckOcultarCostos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckOcultarCostos.TabIndex = 15
        Me.ckOcultarCostos.Text = "Ocultar Costos"
        '
        'ckResturarPreciosCompras
        '
        Me.ckResturarPreciosCompras.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckResturarPreciosCompras.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckResturarPreciosCompras.ForeColor = System.Drawing.Color.Black
        Me.ckResturarPreciosCompras.Location = New System.Drawing.Point(15, 175)
        Me.ckResturarPreciosCompras.Name = "ckResturarPreciosCompras"
        Me.ckResturarPreciosCompras.Size = New System.Drawing.Size(226, 23)
        Me.ckResturarPreciosCompras.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckResturarPreciosCompras.TabIndex = 16
        Me.ckResturarPreciosCompras.Text = "Resturar Precio Compras"
        '
        'ckActFactorCompras
        '
        Me.ckActFactorCompras.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActFactorCompras.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActFactorCompras.ForeColor = System.Drawing.Color.Black
        Me.ckActFactorCompras.Location = New System.Drawing.Point(15, 204)
        Me.ckActFactorCompras.Name = "ckActFactorCompras"
        Me.ckActFactorCompras.Size = New System.Drawing.Size(226, 23)
        Me.ckActFactorCompras.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckActFactorCompras.TabIndex = 17
        Me.ckActFactorCompras.Text = "Act. Factor Compras"
        '
        'FrmConfUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 227)
        Me.Controls.Add(Me.ckActFactorCompras)
        Me.Controls.Add(Me.ckResturarPreciosCompras)
        Me.Controls.Add(Me.ckOcultarCostos)
        Me.Controls.Add(Me.ckNoModificarMaestroProducto)
        Me.Controls.Add(Me.ckHistoricoFactor)
        Me.Controls.Add(Me.ckActualizarLotes)
        Me.Controls.Add(Me.ckActualizarCostos)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.ckResturarPrecios)
        Me.Controls.Add(Me.ckActualizacionFactor)
        Me.Controls.Add(Me.ckActualizacionMasiva)
        Me.Controls.Add(Me.ckMaestroProducto)
        Me.Controls.Add(Me.cbUser)
        Me.Controls.Add(Me.lbUsua)
        Me.Controls.Add(Me.BtCancel)
        Me.Controls.Add(Me.BtAcep)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfUsuarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración de Usuarios"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ckHistoricoFactor As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckActualizarLotes As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckActualizarCostos As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Private WithEvents ckResturarPrecios As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckActualizacionFactor As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckActualizacionMasiva As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckMaestroProducto As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cbUser As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lbUsua As DevComponents.DotNetBar.LabelX
    Private WithEvents BtCancel As DevComponents.DotNetBar.ButtonX
    Private WithEvents BtAcep As DevComponents.DotNetBar.ButtonX
    Private WithEvents ckNoModificarMaestroProducto As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckOcultarCostos As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckResturarPreciosCompras As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckActFactorCompras As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
