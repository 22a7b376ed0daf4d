<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmItemsAuditoria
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
        Me.dgItemsAuditoria = New System.Windows.Forms.DataGridView()
        CType(Me.dgItemsAuditoria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgItemsAuditoria
        '
        Me.dgItemsAuditoria.AllowUserToAddRows = False
        Me.dgItemsAuditoria.AllowUserToDeleteRows = False
        Me.dgItemsAuditoria.AllowUserToOrderColumns = True
        Me.dgItemsAuditoria.AllowUserToResizeColumns = True
        Me.dgItemsAuditoria.AllowUserToResizeRows = False
        Me.dgItemsAuditoria.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgItemsAuditoria.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgItemsAuditoria.BackgroundColor = System.Drawing.Color.White
        Me.dgItemsAuditoria.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgItemsAuditoria.ColumnHeadersHeight = 25
        Me.dgItemsAuditoria.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgItemsAuditoria.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgItemsAuditoria.GridColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.dgItemsAuditoria.Location = New System.Drawing.Point(8, 7)
        Me.dgItemsAuditoria.MultiSelect = False
        Me.dgItemsAuditoria.Name = "dgItemsAuditoria"
        Me.dgItemsAuditoria.RowHeadersWidth = 25
        Me.dgItemsAuditoria.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.dgItemsAuditoria.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgItemsAuditoria.Size = New System.Drawing.Size(370, 267)
        Me.dgItemsAuditoria.TabIndex = 4
        '
        'FrmItemsAuditoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 281)
        Me.Controls.Add(Me.dgItemsAuditoria)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmItemsAuditoria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Items Auditoria"
        CType(Me.dgItemsAuditoria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgItemsAuditoria As System.Windows.Forms.DataGridView
End Class
