<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmRestaurarPrecios
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.dgvLogCarga = New System.Windows.Forms.DataGridView()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.btRestaurarInfoCompra = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        CType(Me.dgvLogCarga, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelX22
        '
        Me.LabelX22.BackColor = System.Drawing.Color.White
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX22.ForeColor = System.Drawing.Color.Black
        Me.LabelX22.Location = New System.Drawing.Point(1, 0)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(542, 30)
        Me.LabelX22.TabIndex = 7
        Me.LabelX22.Text = "Restaurar Precio"
        '
        'dgvLogCarga
        '
        Me.dgvLogCarga.AllowUserToAddRows = False
        Me.dgvLogCarga.AllowUserToDeleteRows = False
        Me.dgvLogCarga.AllowUserToOrderColumns = True
        Me.dgvLogCarga.AllowUserToResizeColumns = False
        Me.dgvLogCarga.AllowUserToResizeRows = False
        Me.dgvLogCarga.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLogCarga.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvLogCarga.BackgroundColor = System.Drawing.Color.White
        Me.dgvLogCarga.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvLogCarga.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLogCarga.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLogCarga.GridColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.dgvLogCarga.Location = New System.Drawing.Point(0, 186)
        Me.dgvLogCarga.MultiSelect = False
        Me.dgvLogCarga.Name = "dgvLogCarga"
        Me.dgvLogCarga.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvLogCarga.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLogCarga.Size = New System.Drawing.Size(542, 220)
        Me.dgvLogCarga.TabIndex = 46
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.White
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX18.ForeColor = System.Drawing.Color.Black
        Me.LabelX18.Location = New System.Drawing.Point(3, 165)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(535, 18)
        Me.LabelX18.TabIndex = 47
        Me.LabelX18.Text = "Seleccione la carga a restarurar"
        '
        'btRestaurarInfoCompra
        '
        Me.btRestaurarInfoCompra.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btRestaurarInfoCompra.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btRestaurarInfoCompra.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btRestaurarInfoCompra.Location = New System.Drawing.Point(418, 122)
        Me.btRestaurarInfoCompra.Name = "btRestaurarInfoCompra"
        Me.btRestaurarInfoCompra.Size = New System.Drawing.Size(107, 34)
        Me.btRestaurarInfoCompra.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btRestaurarInfoCompra.TabIndex = 51
        Me.btRestaurarInfoCompra.Text = "Restaurar Precios Compras"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.White
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(43, 43)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(476, 55)
        Me.LabelX1.TabIndex = 52
        Me.LabelX1.Text = "Antes de restaurar el precio, le recomendamos: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sincronizarse con e" &
    "l evento RT correspondiente al precio a restaurar."
        '
        'FrmRestaurarPrecios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 410)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.LabelX18)
        Me.Controls.Add(Me.btRestaurarInfoCompra)
        Me.Controls.Add(Me.LabelX22)
        Me.Controls.Add(Me.dgvLogCarga)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRestaurarPrecios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Restaurar Precios"
        CType(Me.dgvLogCarga, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dgvLogCarga As DataGridView
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Private WithEvents btRestaurarInfoCompra As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
