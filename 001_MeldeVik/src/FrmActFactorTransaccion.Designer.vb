<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmActFactorTransaccion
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
        Me.lbProvDescrip = New DevComponents.DotNetBar.LabelX()
        Me.txNumeroD = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txCodProv = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.diFactor = New DevComponents.Editors.DoubleInput()
        Me.dgvSaitem = New System.Windows.Forms.DataGridView()
        Me.btActualizar = New DevComponents.DotNetBar.ButtonX()
        Me.ViewButton = New DevComponents.DotNetBar.ButtonX()
        Me.btProv = New DevComponents.DotNetBar.ButtonX()
        Me.ckOmitir = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cbTransaccion = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX40 = New DevComponents.DotNetBar.LabelX()
        CType(Me.diFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSaitem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbProvDescrip
        '
        Me.lbProvDescrip.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbProvDescrip.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbProvDescrip.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbProvDescrip.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProvDescrip.ForeColor = System.Drawing.Color.Black
        Me.lbProvDescrip.Location = New System.Drawing.Point(249, 27)
        Me.lbProvDescrip.Name = "lbProvDescrip"
        Me.lbProvDescrip.Size = New System.Drawing.Size(371, 24)
        Me.lbProvDescrip.TabIndex = 880
        Me.lbProvDescrip.Text = "..."
        '
        'txNumeroD
        '
        Me.txNumeroD.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txNumeroD.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txNumeroD.Border.Class = "TextBoxBorder"
        Me.txNumeroD.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txNumeroD.DisabledBackColor = System.Drawing.Color.White
        Me.txNumeroD.ForeColor = System.Drawing.Color.Black
        Me.txNumeroD.Location = New System.Drawing.Point(131, 55)
        Me.txNumeroD.MaxLength = 15
        Me.txNumeroD.Name = "txNumeroD"
        Me.txNumeroD.Size = New System.Drawing.Size(117, 24)
        Me.txNumeroD.TabIndex = 884
        '
        'txCodProv
        '
        Me.txCodProv.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txCodProv.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txCodProv.Border.Class = "TextBoxBorder"
        Me.txCodProv.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txCodProv.DisabledBackColor = System.Drawing.Color.White
        Me.txCodProv.ForeColor = System.Drawing.Color.Black
        Me.txCodProv.Location = New System.Drawing.Point(131, 27)
        Me.txCodProv.MaxLength = 15
        Me.txCodProv.Name = "txCodProv"
        Me.txCodProv.Size = New System.Drawing.Size(117, 24)
        Me.txCodProv.TabIndex = 882
        '
        'LabelX11
        '
        Me.LabelX11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelX11.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.ForeColor = System.Drawing.Color.Black
        Me.LabelX11.Location = New System.Drawing.Point(14, 55)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(105, 24)
        Me.LabelX11.TabIndex = 886
        Me.LabelX11.Text = "Numero Doc."
        '
        'LabelX6
        '
        Me.LabelX6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelX6.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(14, 27)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(105, 24)
        Me.LabelX6.TabIndex = 883
        Me.LabelX6.Text = "Cod. Prov"
        '
        'LabelX12
        '
        Me.LabelX12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelX12.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.ForeColor = System.Drawing.Color.Black
        Me.LabelX12.Location = New System.Drawing.Point(338, 57)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(93, 20)
        Me.LabelX12.TabIndex = 899
        Me.LabelX12.Text = "Factor"
        '
        'diFactor
        '
        Me.diFactor.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.diFactor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.diFactor.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diFactor.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diFactor.ForeColor = System.Drawing.Color.Black
        Me.diFactor.Increment = 1.0R
        Me.diFactor.Location = New System.Drawing.Point(429, 55)
        Me.diFactor.MinValue = 0.0R
        Me.diFactor.Name = "diFactor"
        Me.diFactor.Size = New System.Drawing.Size(108, 26)
        Me.diFactor.TabIndex = 898
        '
        'dgvSaitem
        '
        Me.dgvSaitem.AllowUserToAddRows = False
        Me.dgvSaitem.AllowUserToDeleteRows = False
        Me.dgvSaitem.AllowUserToOrderColumns = True
        Me.dgvSaitem.AllowUserToResizeColumns = False
        Me.dgvSaitem.AllowUserToResizeRows = False
        Me.dgvSaitem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSaitem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSaitem.BackgroundColor = System.Drawing.Color.White
        Me.dgvSaitem.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvSaitem.ColumnHeadersHeight = 25
        Me.dgvSaitem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSaitem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvSaitem.GridColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.dgvSaitem.Location = New System.Drawing.Point(14, 85)
        Me.dgvSaitem.MultiSelect = False
        Me.dgvSaitem.Name = "dgvSaitem"
        Me.dgvSaitem.RowHeadersWidth = 25
        Me.dgvSaitem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSaitem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSaitem.Size = New System.Drawing.Size(606, 214)
        Me.dgvSaitem.TabIndex = 909
        '
        'btActualizar
        '
        Me.btActualizar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btActualizar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btActualizar.Enabled = False
        Me.btActualizar.Location = New System.Drawing.Point(517, 305)
        Me.btActualizar.Name = "btActualizar"
        Me.btActualizar.Size = New System.Drawing.Size(103, 28)
        Me.btActualizar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btActualizar.TabIndex = 912
        Me.btActualizar.Text = "Actualizar"
        '
        'ViewButton
        '
        Me.ViewButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ViewButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ViewButton.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ViewButton.Location = New System.Drawing.Point(86, 305)
        Me.ViewButton.Name = "ViewButton"
        Me.ViewButton.Size = New System.Drawing.Size(103, 28)
        Me.ViewButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ViewButton.TabIndex = 914
        Me.ViewButton.Text = "Ver"
        '
        'btProv
        '
        Me.btProv.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btProv.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btProv.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btProv.Location = New System.Drawing.Point(266, 305)
        Me.btProv.Name = "btProv"
        Me.btProv.Size = New System.Drawing.Size(86, 28)
        Me.btProv.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btProv.TabIndex = 938
        Me.btProv.Text = "Prov..."
        '
        'ckOmitir
        '
        Me.ckOmitir.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ckOmitir.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckOmitir.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckOmitir.ForeColor = System.Drawing.Color.Black
        Me.ckOmitir.Location = New System.Drawing.Point(16, 305)
        Me.ckOmitir.Name = "ckOmitir"
        Me.ckOmitir.Size = New System.Drawing.Size(64, 28)
        Me.ckOmitir.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckOmitir.TabIndex = 939
        Me.ckOmitir.Text = "Omitir"
        '
        'cbTransaccion
        '
        Me.cbTransaccion.DisplayMember = "Text"
        Me.cbTransaccion.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTransaccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTransaccion.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTransaccion.ForeColor = System.Drawing.Color.Black
        Me.cbTransaccion.FormattingEnabled = True
        Me.cbTransaccion.ItemHeight = 20
        Me.cbTransaccion.Location = New System.Drawing.Point(131, 3)
        Me.cbTransaccion.Name = "cbTransaccion"
        Me.cbTransaccion.Size = New System.Drawing.Size(489, 26)
        Me.cbTransaccion.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cbTransaccion.TabIndex = 941
        '
        'LabelX40
        '
        Me.LabelX40.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX40.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX40.ForeColor = System.Drawing.Color.Black
        Me.LabelX40.Location = New System.Drawing.Point(14, 2)
        Me.LabelX40.Name = "LabelX40"
        Me.LabelX40.Size = New System.Drawing.Size(105, 24)
        Me.LabelX40.TabIndex = 940
        Me.LabelX40.Text = "Transacción"
        '
        'FrmActFactorTransaccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(632, 343)
        Me.Controls.Add(Me.cbTransaccion)
        Me.Controls.Add(Me.LabelX40)
        Me.Controls.Add(Me.ckOmitir)
        Me.Controls.Add(Me.btProv)
        Me.Controls.Add(Me.ViewButton)
        Me.Controls.Add(Me.btActualizar)
        Me.Controls.Add(Me.dgvSaitem)
        Me.Controls.Add(Me.LabelX12)
        Me.Controls.Add(Me.diFactor)
        Me.Controls.Add(Me.lbProvDescrip)
        Me.Controls.Add(Me.txNumeroD)
        Me.Controls.Add(Me.txCodProv)
        Me.Controls.Add(Me.LabelX11)
        Me.Controls.Add(Me.LabelX6)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmActFactorTransaccion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Factor de Inventario"
        CType(Me.diFactor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSaitem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbProvDescrip As DevComponents.DotNetBar.LabelX
    Friend WithEvents txNumeroD As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txCodProv As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents diFactor As DevComponents.Editors.DoubleInput
    Friend WithEvents dgvSaitem As System.Windows.Forms.DataGridView
    Friend WithEvents btActualizar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ViewButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btProv As DevComponents.DotNetBar.ButtonX
    Private WithEvents ckOmitir As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cbTransaccion As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX40 As DevComponents.DotNetBar.LabelX
End Class
