<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfiguraciones
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.bt = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ckPreciosIVA = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.btAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.iiDecimales = New DevComponents.Editors.IntegerInput()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.ckDivisaAnual = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckVerInactivos = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckVerEnseres = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckOcultarServicios = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ckActualizarCompras = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.iiDecimalesFactor = New DevComponents.Editors.IntegerInput()
        CType(Me.iiDecimales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiDecimalesFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bt
        '
        Me.bt.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bt.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.bt.Enabled = False
        Me.bt.Location = New System.Drawing.Point(27, 427)
        Me.bt.Name = "bt"
        Me.bt.Size = New System.Drawing.Size(124, 40)
        Me.bt.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.bt.TabIndex = 0
        Me.bt.Text = "6-12 Meses"
        '
        'LabelX5
        '
        Me.LabelX5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelX5.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(424, 88)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(35, 20)
        Me.LabelX5.TabIndex = 47
        Me.LabelX5.Text = "IVA"
        '
        'ckPreciosIVA
        '
        Me.ckPreciosIVA.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckPreciosIVA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckPreciosIVA.ForeColor = System.Drawing.Color.Black
        Me.ckPreciosIVA.Location = New System.Drawing.Point(36, 272)
        Me.ckPreciosIVA.Name = "ckPreciosIVA"
        Me.ckPreciosIVA.Size = New System.Drawing.Size(166, 24)
        Me.ckPreciosIVA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.ckPreciosIVA.TabIndex = 46
        Me.ckPreciosIVA.Text = "Añadir el IVA a los precios"
        Me.ToolTip1.SetToolTip(Me.ckPreciosIVA, "En caso de mostrar los precios sin IVA, como los gastos son el 16% (MEX) se resta" &
                CChar(vbLf) & "automaticamente el IVA de la cantidad total a pagar.")
        '
        'btCancelar
        '
        Me.btCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btCancelar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btCancelar.Location = New System.Drawing.Point(181, 518)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(124, 40)
        Me.btCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.btCancelar.TabIndex = 45
        Me.btCancelar.Text = "Cancelar"
        '
        'btAceptar
        '
        Me.btAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btAceptar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btAceptar.Location = New System.Drawing.Point(37, 518)
        Me.btAceptar.Name = "btAceptar"
        Me.btAceptar.Size = New System.Drawing.Size(124, 40)
        Me.btAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.btAceptar.TabIndex = 44
        Me.btAceptar.Text = "Aceptar"
        '
        'iiDecimales
        '
        Me.iiDecimales.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.iiDecimales.BackgroundStyle.Class = ""
        Me.iiDecimales.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.iiDecimales.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiDecimales.ForeColor = System.Drawing.Color.Black
        Me.iiDecimales.Location = New System.Drawing.Point(107, 185)
        Me.iiDecimales.MaxValue = 3
        Me.iiDecimales.MinValue = 1
        Me.iiDecimales.Name = "iiDecimales"
        Me.iiDecimales.Size = New System.Drawing.Size(63, 20)
        Me.iiDecimales.TabIndex = 43
        Me.iiDecimales.Value = 1
        '
        'LabelX25
        '
        Me.LabelX25.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.ForeColor = System.Drawing.Color.Black
        Me.LabelX25.Location = New System.Drawing.Point(36, 186)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(65, 20)
        Me.LabelX25.TabIndex = 42
        Me.LabelX25.Text = "Decimales"
        '
        'ckDivisaAnual
        '
        Me.ckDivisaAnual.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckDivisaAnual.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckDivisaAnual.ForeColor = System.Drawing.Color.Black
        Me.ckDivisaAnual.Location = New System.Drawing.Point(36, 22)
        Me.ckDivisaAnual.Name = "ckDivisaAnual"
        Me.ckDivisaAnual.Size = New System.Drawing.Size(273, 23)
        Me.ckDivisaAnual.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.ckDivisaAnual.TabIndex = 48
        Me.ckDivisaAnual.Text = "Tratar las precios del año en curso sin                    aplicar la tasa de cambio"
        '
        'ckVerInactivos
        '
        Me.ckVerInactivos.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckVerInactivos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckVerInactivos.ForeColor = System.Drawing.Color.Black
        Me.ckVerInactivos.Location = New System.Drawing.Point(36, 85)
        Me.ckVerInactivos.Name = "ckVerInactivos"
        Me.ckVerInactivos.Size = New System.Drawing.Size(375, 23)
        Me.ckVerInactivos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.ckVerInactivos.TabIndex = 49
        Me.ckVerInactivos.Text = "Mostrar en Presupuesto los artículos ""No disponibles""."
        '
        'ckVerEnseres
        '
        Me.ckVerEnseres.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckVerEnseres.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckVerEnseres.ForeColor = System.Drawing.Color.Black
        Me.ckVerEnseres.Location = New System.Drawing.Point(36, 54)
        Me.ckVerEnseres.Name = "ckVerEnseres"
        Me.ckVerEnseres.Size = New System.Drawing.Size(375, 23)
        Me.ckVerEnseres.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.ckVerEnseres.TabIndex = 50
        Me.ckVerEnseres.Text = "Mostrar en Presupuesto el apartado de ""Enseres"""
        '
        'ckOcultarServicios
        '
        Me.ckOcultarServicios.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckOcultarServicios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckOcultarServicios.ForeColor = System.Drawing.Color.Black
        Me.ckOcultarServicios.Location = New System.Drawing.Point(36, 117)
        Me.ckOcultarServicios.Name = "ckOcultarServicios"
        Me.ckOcultarServicios.Size = New System.Drawing.Size(375, 23)
        Me.ckOcultarServicios.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.ckOcultarServicios.TabIndex = 51
        Me.ckOcultarServicios.Text = "Ocultar apartado de ""Servicios"""
        '
        'ckActualizarCompras
        '
        Me.ckActualizarCompras.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActualizarCompras.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActualizarCompras.ForeColor = System.Drawing.Color.Black
        Me.ckActualizarCompras.Location = New System.Drawing.Point(37, 147)
        Me.ckActualizarCompras.Name = "ckActualizarCompras"
        Me.ckActualizarCompras.Size = New System.Drawing.Size(363, 23)
        Me.ckActualizarCompras.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManager
        Me.ckActualizarCompras.TabIndex = 52
        Me.ckActualizarCompras.Text = "Buscar (automaticamente) nuevas actualizaciones de la app"
        Me.ToolTip1.SetToolTip(Me.ckActualizarCompras, "Este proceso buscará en el historial de Presupuestos Emitidos para recuperar la co" &
                "ntabilidad de los nuevos artículos que se reflejarán en los informes de venta")
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(36, 210)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(185, 20)
        Me.LabelX1.TabIndex = 53
        Me.LabelX1.Text = "Redondeo para Cálculo del Precio"
        '
        'iiDecimalesFactor
        '
        Me.iiDecimalesFactor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.iiDecimalesFactor.BackgroundStyle.Class = ""
        Me.iiDecimalesFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.iiDecimalesFactor.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiDecimalesFactor.ForeColor = System.Drawing.Color.Black
        Me.iiDecimalesFactor.Location = New System.Drawing.Point(108, 245)
        Me.iiDecimalesFactor.MaxValue = 6
        Me.iiDecimalesFactor.MinValue = 3
        Me.iiDecimalesFactor.Name = "iiDecimalesFactor"
        Me.iiDecimalesFactor.Size = New System.Drawing.Size(63, 20)
        Me.iiDecimalesFactor.TabIndex = 54
        Me.iiDecimalesFactor.Value = 3
        '
        'FrmConfiguraciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(95.0!, 95.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(340, 569)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.iiDecimalesFactor)
        Me.Controls.Add(Me.ckActualizarCompras)
        Me.Controls.Add(Me.ckOcultarServicios)
        Me.Controls.Add(Me.ckVerEnseres)
        Me.Controls.Add(Me.ckVerInactivos)
        Me.Controls.Add(Me.ckDivisaAnual)
        Me.Controls.Add(Me.LabelX25)
        Me.Controls.Add(Me.iiDecimales)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btAceptar)
        Me.Controls.Add(Me.ckPreciosIVA)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.bt)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfiguraciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuraciones"
        CType(Me.iiDecimales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiDecimalesFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents bt As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Private WithEvents btCancelar As DevComponents.DotNetBar.ButtonX
    Private WithEvents btAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents iiDecimales As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Private WithEvents ckDivisaAnual As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckVerInactivos As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckVerEnseres As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckOcultarServicios As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ckPreciosIVA As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ckActualizarCompras As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents iiDecimalesFactor As DevComponents.Editors.IntegerInput
End Class
