<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBuscar2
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgBus = New System.Windows.Forms.DataGridView()
        Me.txBus = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        CType(Me.dgBus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgBus
        '
        Me.dgBus.AllowUserToAddRows = False
        Me.dgBus.AllowUserToDeleteRows = False
        Me.dgBus.AllowUserToResizeColumns = False
        Me.dgBus.AllowUserToResizeRows = False
        Me.dgBus.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgBus.BackgroundColor = System.Drawing.Color.White
        Me.dgBus.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgBus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBus.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgBus.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.dgBus.Location = New System.Drawing.Point(3, 49)
        Me.dgBus.MultiSelect = False
        Me.dgBus.Name = "dgBus"
        Me.dgBus.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial Rounded MT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgBus.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgBus.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.dgBus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBus.Size = New System.Drawing.Size(333, 230)
        Me.dgBus.TabIndex = 14
        '
        'txBus
        '
        Me.txBus.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txBus.Border.Class = "TextBoxBorder"
        Me.txBus.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txBus.DisabledBackColor = System.Drawing.Color.White
        Me.txBus.ForeColor = System.Drawing.Color.Black
        Me.txBus.Location = New System.Drawing.Point(106, 18)
        Me.txBus.Name = "txBus"
        Me.txBus.Size = New System.Drawing.Size(230, 25)
        Me.txBus.TabIndex = 15
        Me.txBus.WatermarkText = "Buscar por codigo o descripcion..."
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(11, 17)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(96, 26)
        Me.LabelX1.TabIndex = 16
        Me.LabelX1.Text = "Ingresar500"
        '
        'FrmBuscar2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 285)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.txBus)
        Me.Controls.Add(Me.dgBus)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial Rounded MT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBuscar2"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buscar"
        CType(Me.dgBus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgBus As System.Windows.Forms.DataGridView
    Friend WithEvents txBus As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
