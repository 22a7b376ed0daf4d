<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVerificarCostos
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
        Me.btActualizarExcel = New DevComponents.DotNetBar.ButtonX()
        Me.btExportar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.lbProdLeidos = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lbCostoActual = New DevComponents.DotNetBar.LabelX()
        Me.lbCostoNuevo = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lbDiferencia = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'btActualizarExcel
        '
        Me.btActualizarExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btActualizarExcel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btActualizarExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btActualizarExcel.Location = New System.Drawing.Point(64, 479)
        Me.btActualizarExcel.Name = "btActualizarExcel"
        Me.btActualizarExcel.Size = New System.Drawing.Size(176, 41)
        Me.btActualizarExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.btActualizarExcel.TabIndex = 65
        Me.btActualizarExcel.Text = "ACTUALIZAR EXCEL"
        '
        'btExportar
        '
        Me.btExportar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btExportar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btExportar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btExportar.Location = New System.Drawing.Point(418, 479)
        Me.btExportar.Name = "btExportar"
        Me.btExportar.Size = New System.Drawing.Size(176, 41)
        Me.btExportar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.btExportar.TabIndex = 65
        Me.btExportar.Text = "EXPORTAR EXCEL"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.White
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.ForeColor = System.Drawing.Color.Black
        Me.LabelX8.Location = New System.Drawing.Point(12, 13)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(135, 23)
        Me.LabelX8.TabIndex = 78
        Me.LabelX8.Text = "Cantidad de productos"
        '
        'lbProdLeidos
        '
        Me.lbProdLeidos.BackColor = System.Drawing.Color.White
        Me.lbProdLeidos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbProdLeidos.FontBold = True
        Me.lbProdLeidos.ForeColor = System.Drawing.Color.Black
        Me.lbProdLeidos.Location = New System.Drawing.Point(153, 13)
        Me.lbProdLeidos.Name = "lbProdLeidos"
        Me.lbProdLeidos.Size = New System.Drawing.Size(444, 23)
        Me.lbProdLeidos.TabIndex = 79
        Me.lbProdLeidos.Text = "0"
        Me.lbProdLeidos.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.White
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(12, 95)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(135, 23)
        Me.LabelX1.TabIndex = 78
        Me.LabelX1.Text = "Total Costo Actual"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.White
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(12, 172)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(135, 23)
        Me.LabelX2.TabIndex = 78
        Me.LabelX2.Text = "Total Costo Nuevo"
        '
        'lbCostoActual
        '
        Me.lbCostoActual.BackColor = System.Drawing.Color.White
        Me.lbCostoActual.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbCostoActual.FontBold = True
        Me.lbCostoActual.ForeColor = System.Drawing.Color.Black
        Me.lbCostoActual.Location = New System.Drawing.Point(153, 95)
        Me.lbCostoActual.Name = "lbCostoActual"
        Me.lbCostoActual.Size = New System.Drawing.Size(444, 23)
        Me.lbCostoActual.TabIndex = 79
        Me.lbCostoActual.Text = "0"
        Me.lbCostoActual.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbCostoNuevo
        '
        Me.lbCostoNuevo.BackColor = System.Drawing.Color.White
        Me.lbCostoNuevo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbCostoNuevo.FontBold = True
        Me.lbCostoNuevo.ForeColor = System.Drawing.Color.Black
        Me.lbCostoNuevo.Location = New System.Drawing.Point(153, 172)
        Me.lbCostoNuevo.Name = "lbCostoNuevo"
        Me.lbCostoNuevo.Size = New System.Drawing.Size(444, 23)
        Me.lbCostoNuevo.TabIndex = 79
        Me.lbCostoNuevo.Text = "0"
        Me.lbCostoNuevo.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.White
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(12, 249)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(135, 23)
        Me.LabelX3.TabIndex = 78
        Me.LabelX3.Text = "Diferencia"
        '
        'lbDiferencia
        '
        Me.lbDiferencia.BackColor = System.Drawing.Color.White
        Me.lbDiferencia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbDiferencia.FontBold = True
        Me.lbDiferencia.ForeColor = System.Drawing.Color.Black
        Me.lbDiferencia.Location = New System.Drawing.Point(153, 249)
        Me.lbDiferencia.Name = "lbDiferencia"
        Me.lbDiferencia.Size = New System.Drawing.Size(444, 23)
        Me.lbDiferencia.TabIndex = 79
        Me.lbDiferencia.Text = "0"
        Me.lbDiferencia.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'FrmVerificarCostos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 572)
        Me.Controls.Add(Me.lbDiferencia)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.lbCostoNuevo)
        Me.Controls.Add(Me.lbCostoActual)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.LabelX8)
        Me.Controls.Add(Me.lbProdLeidos)
        Me.Controls.Add(Me.btExportar)
        Me.Controls.Add(Me.btActualizarExcel)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "FrmVerificarCostos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Diferencia de Costos"
        Me.ResumeLayout(True)

    End Sub
    Private WithEvents btActualizarExcel As DevComponents.DotNetBar.ButtonX
    Private WithEvents btExportar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbProdLeidos As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbCostoActual As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbCostoNuevo As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbDiferencia As DevComponents.DotNetBar.LabelX
End Class
