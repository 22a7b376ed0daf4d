<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfActualizar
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
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btActualizarReportes = New DevComponents.DotNetBar.ButtonX()
        Me.lbEstadoActualizarFactor = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.btBorrar = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.White
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(8, 83)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(69, 23)
        Me.LabelX1.TabIndex = 129
        Me.LabelX1.Text = "Divisas:"
        Me.LabelX1.Visible = False
        '
        'btActualizarReportes
        '
        Me.btActualizarReportes.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btActualizarReportes.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btActualizarReportes.Location = New System.Drawing.Point(80, 80)
        Me.btActualizarReportes.Name = "btActualizarReportes"
        Me.btActualizarReportes.Size = New System.Drawing.Size(153, 28)
        Me.btActualizarReportes.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btActualizarReportes.TabIndex = 128
        Me.btActualizarReportes.Text = "Actualizar"
        Me.btActualizarReportes.Visible = False
        '
        'lbEstadoActualizarFactor
        '
        Me.lbEstadoActualizarFactor.BackColor = System.Drawing.Color.White
        Me.lbEstadoActualizarFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular
        Me.lbEstadoActualizarFactor.ForeColor = System.Drawing.Color.Black
        Me.lbEstadoActualizarFactor.Location = New System.Drawing.Point(239, 82)
        Me.lbEstadoActualizarFactor.Name = "lbEstadoActualizarFactor"
        Me.lbEstadoActualizarFactor.Size = New System.Drawing.Size(120, 23)
        Me.lbEstadoActualizarFactor.TabIndex = 130
        Me.lbEstadoActualizarFactor.Text = "Estado"
        Me.lbEstadoActualizarFactor.Visible = False
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.White
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(8, 141)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(238, 23)
        Me.LabelX2.TabIndex = 133
        Me.LabelX2.Text = "Hibrido Bolivares/Dolares"
        '
        'btBorrar
        '
        Me.btBorrar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btBorrar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btBorrar.Location = New System.Drawing.Point(264, 138)
        Me.btBorrar.Name = "btBorrar"
        Me.btBorrar.Size = New System.Drawing.Size(111, 28)
        Me.btBorrar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btBorrar.TabIndex = 132
        Me.btBorrar.Text = "Borrar"
        '
        'FrmConfActualizar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 180)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.btBorrar)
        Me.Controls.Add(Me.lbEstadoActualizarFactor)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.btActualizarReportes)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConfActualizar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración de Actualizar"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Private WithEvents btActualizarReportes As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lbEstadoActualizarFactor As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Private WithEvents btBorrar As DevComponents.DotNetBar.ButtonX
End Class
