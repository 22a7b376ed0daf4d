Partial Class FrmMaestroItems
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbCodprod = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.txProducto = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.dgProductos = New System.Windows.Forms.DataGridView()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.lbDescripEmpaque = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.diPrecio3Ex = New DevComponents.Editors.DoubleInput()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.diPrecio1UEx = New DevComponents.Editors.DoubleInput()
        Me.diCostProEx = New DevComponents.Editors.DoubleInput()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.ckActivo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.diPrecio2UEx = New DevComponents.Editors.DoubleInput()
        Me.diCostAntEx = New DevComponents.Editors.DoubleInput()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.btActualizarPrecios = New DevComponents.DotNetBar.ButtonX()
        Me.diPrecio3UEx = New DevComponents.Editors.DoubleInput()
        Me.diCostActEx = New DevComponents.Editors.DoubleInput()
        Me.lbDescrip = New DevComponents.DotNetBar.LabelX()
        Me.diPrecio2 = New DevComponents.Editors.DoubleInput()
        Me.diPrecioU2 = New DevComponents.Editors.DoubleInput()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.diPrecio2Ex = New DevComponents.Editors.DoubleInput()
        Me.lbFactor = New DevComponents.DotNetBar.LabelX()
        Me.diPrecioU1 = New DevComponents.Editors.DoubleInput()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.diPrecio1 = New DevComponents.Editors.DoubleInput()
        Me.diPrecioU3 = New DevComponents.Editors.DoubleInput()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.diPrecio3 = New DevComponents.Editors.DoubleInput()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.diCostPro = New DevComponents.Editors.DoubleInput()
        Me.diPrecio1Ex = New DevComponents.Editors.DoubleInput()
        Me.lbRefere = New DevComponents.DotNetBar.LabelX()
        Me.diCostAct = New DevComponents.Editors.DoubleInput()
        Me.diCostAnt = New DevComponents.Editors.DoubleInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.lbIncluyeImpuestos = New DevComponents.DotNetBar.LabelX()
        Me.lbCodBar = New DevComponents.DotNetBar.LabelX()
        Me.lbFactorItem = New DevComponents.DotNetBar.LabelX()
        CType(Me.dgProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecio3Ex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecio1UEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diCostProEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecio2UEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diCostAntEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecio3UEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diCostActEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecio2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecioU2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecio2Ex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecioU1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecio1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecioU3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecio3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diCostPro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diPrecio1Ex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diCostAct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diCostAnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbCodprod
        '
        Me.lbCodprod.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbCodprod.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbCodprod.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lbCodprod.ForeColor = System.Drawing.Color.Black
        Me.lbCodprod.Location = New System.Drawing.Point(17, 31)
        Me.lbCodprod.Name = "lbCodprod"
        Me.lbCodprod.Size = New System.Drawing.Size(120, 23)
        Me.lbCodprod.TabIndex = 214
        Me.lbCodprod.Text = "-"
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.ForeColor = System.Drawing.Color.Black
        Me.LabelX11.Location = New System.Drawing.Point(17, 66)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(129, 23)
        Me.LabelX11.TabIndex = 221
        Me.LabelX11.Text = "Producto"
        '
        'txProducto
        '
        Me.txProducto.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txProducto.Border.Class = "TextBoxBorder"
        Me.txProducto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txProducto.DisabledBackColor = System.Drawing.Color.White
        Me.txProducto.ForeColor = System.Drawing.Color.Black
        Me.txProducto.Location = New System.Drawing.Point(153, 65)
        Me.txProducto.MaxLength = 50
        Me.txProducto.Name = "txProducto"
        Me.txProducto.Size = New System.Drawing.Size(288, 25)
        Me.txProducto.TabIndex = 1
        Me.txProducto.WatermarkText = "Producto"
        '
        'dgProductos
        '
        Me.dgProductos.AllowUserToAddRows = False
        Me.dgProductos.AllowUserToDeleteRows = False
        Me.dgProductos.AllowUserToOrderColumns = True
        Me.dgProductos.AllowUserToResizeColumns = False
        Me.dgProductos.AllowUserToResizeRows = False
        Me.dgProductos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgProductos.BackgroundColor = System.Drawing.Color.White
        Me.dgProductos.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgProductos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgProductos.GridColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.dgProductos.Location = New System.Drawing.Point(16, 99)
        Me.dgProductos.MultiSelect = False
        Me.dgProductos.Name = "dgProductos"
        Me.dgProductos.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.dgProductos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgProductos.Size = New System.Drawing.Size(349, 518)
        Me.dgProductos.TabIndex = 222
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(369, 106)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(135, 23)
        Me.LabelX3.TabIndex = 223
        Me.LabelX3.Text = "Precio 1"
        '
        'LabelX28
        '
        Me.LabelX28.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX28.ForeColor = System.Drawing.Color.Black
        Me.LabelX28.Location = New System.Drawing.Point(369, 206)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(135, 23)
        Me.LabelX28.TabIndex = 229
        Me.LabelX28.Text = "Precio 2"
        '
        'lbDescripEmpaque
        '
        Me.lbDescripEmpaque.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbDescripEmpaque.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbDescripEmpaque.ForeColor = System.Drawing.Color.Black
        Me.lbDescripEmpaque.Location = New System.Drawing.Point(369, 330)
        Me.lbDescripEmpaque.Name = "lbDescripEmpaque"
        Me.lbDescripEmpaque.Size = New System.Drawing.Size(135, 23)
        Me.lbDescripEmpaque.TabIndex = 233
        '
        'LabelX27
        '
        Me.LabelX27.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX27.ForeColor = System.Drawing.Color.Black
        Me.LabelX27.Location = New System.Drawing.Point(369, 367)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(135, 23)
        Me.LabelX27.TabIndex = 236
        Me.LabelX27.Text = "Precio 3"
        '
        'diPrecio3Ex
        '
        '
        '
        '
        Me.diPrecio3Ex.BackColor = System.Drawing.Color.White
        Me.diPrecio3Ex.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecio3Ex.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecio3Ex.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecio3Ex.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecio3Ex.DisplayFormat = "$ ,#,##0.00"
        Me.diPrecio3Ex.ForeColor = System.Drawing.Color.Black
        Me.diPrecio3Ex.Increment = 1000R
        Me.diPrecio3Ex.Location = New System.Drawing.Point(909, 367)
        Me.diPrecio3Ex.MinValue = 0R
        Me.diPrecio3Ex.Name = "diPrecio3Ex"
        Me.diPrecio3Ex.Size = New System.Drawing.Size(153, 25)
        Me.diPrecio3Ex.TabIndex = 11
        '
        'LabelX29
        '
        Me.LabelX29.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX29.ForeColor = System.Drawing.Color.Black
        Me.LabelX29.Location = New System.Drawing.Point(558, 330)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(70, 23)
        Me.LabelX29.TabIndex = 239
        Me.LabelX29.Text = "U/MedEx"
        '
        'diPrecio1UEx
        '
        '
        '
        '
        Me.diPrecio1UEx.BackColor = System.Drawing.Color.White
        Me.diPrecio1UEx.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecio1UEx.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecio1UEx.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecio1UEx.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecio1UEx.DisplayFormat = "$ ,#,##0.00"
        Me.diPrecio1UEx.ForeColor = System.Drawing.Color.Black
        Me.diPrecio1UEx.Increment = 1000R
        Me.diPrecio1UEx.Location = New System.Drawing.Point(505, 136)
        Me.diPrecio1UEx.MinValue = 0R
        Me.diPrecio1UEx.Name = "diPrecio1UEx"
        Me.diPrecio1UEx.Size = New System.Drawing.Size(161, 25)
        Me.diPrecio1UEx.TabIndex = 4
        '
        'diCostProEx
        '
        '
        '
        '
        Me.diCostProEx.BackColor = System.Drawing.Color.White
        Me.diCostProEx.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diCostProEx.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diCostProEx.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diCostProEx.DisabledForeColor = System.Drawing.Color.Black
        Me.diCostProEx.DisplayFormat = "$ ,#,##0.00"
        Me.diCostProEx.ForeColor = System.Drawing.Color.Black
        Me.diCostProEx.Increment = 1000R
        Me.diCostProEx.Location = New System.Drawing.Point(909, 437)
        Me.diCostProEx.MinValue = 0R
        Me.diCostProEx.Name = "diCostProEx"
        Me.diCostProEx.Size = New System.Drawing.Size(153, 25)
        Me.diCostProEx.TabIndex = 12
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.ForeColor = System.Drawing.Color.Black
        Me.LabelX12.Location = New System.Drawing.Point(369, 29)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(103, 23)
        Me.LabelX12.TabIndex = 243
        Me.LabelX12.Text = "Estado"
        '
        'ckActivo
        '
        Me.ckActivo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActivo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActivo.ForeColor = System.Drawing.Color.Black
        Me.ckActivo.Location = New System.Drawing.Point(153, 33)
        Me.ckActivo.Name = "ckActivo"
        Me.ckActivo.Size = New System.Drawing.Size(195, 17)
        Me.ckActivo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ckActivo.TabIndex = 0
        Me.ckActivo.Text = "Activo"
        '
        'diPrecio2UEx
        '
        '
        '
        '
        Me.diPrecio2UEx.BackColor = System.Drawing.Color.White
        Me.diPrecio2UEx.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecio2UEx.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecio2UEx.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecio2UEx.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecio2UEx.DisplayFormat = "$ ,#,##0.00"
        Me.diPrecio2UEx.ForeColor = System.Drawing.Color.Black
        Me.diPrecio2UEx.Increment = 1000R
        Me.diPrecio2UEx.Location = New System.Drawing.Point(505, 234)
        Me.diPrecio2UEx.MinValue = 0R
        Me.diPrecio2UEx.Name = "diPrecio2UEx"
        Me.diPrecio2UEx.Size = New System.Drawing.Size(161, 25)
        Me.diPrecio2UEx.TabIndex = 6
        '
        'diCostAntEx
        '
        '
        '
        '
        Me.diCostAntEx.BackColor = System.Drawing.Color.White
        Me.diCostAntEx.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diCostAntEx.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diCostAntEx.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diCostAntEx.DisabledForeColor = System.Drawing.Color.Black
        Me.diCostAntEx.DisplayFormat = "$ ,#,##0.00"
        Me.diCostAntEx.ForeColor = System.Drawing.Color.Black
        Me.diCostAntEx.Increment = 1000R
        Me.diCostAntEx.Location = New System.Drawing.Point(909, 471)
        Me.diCostAntEx.MinValue = 0R
        Me.diCostAntEx.Name = "diCostAntEx"
        Me.diCostAntEx.Size = New System.Drawing.Size(153, 25)
        Me.diCostAntEx.TabIndex = 13
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.ForeColor = System.Drawing.Color.Black
        Me.LabelX13.Location = New System.Drawing.Point(369, 437)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(96, 23)
        Me.LabelX13.TabIndex = 246
        Me.LabelX13.Text = "Costo Prom."
        '
        'btActualizarPrecios
        '
        Me.btActualizarPrecios.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btActualizarPrecios.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btActualizarPrecios.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btActualizarPrecios.Enabled = False
        Me.btActualizarPrecios.Location = New System.Drawing.Point(369, 34)
        Me.btActualizarPrecios.Name = "btActualizarPrecios"
        Me.btActualizarPrecios.Size = New System.Drawing.Size(129, 24)
        Me.btActualizarPrecios.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btActualizarPrecios.TabIndex = 4
        Me.btActualizarPrecios.Visible = False
        Me.btActualizarPrecios.Text = "Act. Precios"
        '
        'diPrecio3UEx
        '
        '
        '
        '
        Me.diPrecio3UEx.BackColor = System.Drawing.Color.White
        Me.diPrecio3UEx.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecio3UEx.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecio3UEx.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecio3UEx.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecio3UEx.DisplayFormat = "$ ,#,##0.00"
        Me.diPrecio3UEx.ForeColor = System.Drawing.Color.Black
        Me.diPrecio3UEx.Increment = 1000R
        Me.diPrecio3UEx.Location = New System.Drawing.Point(505, 335)
        Me.diPrecio3UEx.MinValue = 0R
        Me.diPrecio3UEx.Name = "diPrecio3UEx"
        Me.diPrecio3UEx.Size = New System.Drawing.Size(161, 25)
        Me.diPrecio3UEx.TabIndex = 8
        '
        'diCostActEx
        '
        '
        '
        '
        Me.diCostActEx.BackColor = System.Drawing.Color.White
        Me.diCostActEx.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diCostActEx.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diCostActEx.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diCostActEx.DisabledForeColor = System.Drawing.Color.Black
        Me.diCostActEx.DisplayFormat = "$ ,#,##0.00"
        Me.diCostActEx.ForeColor = System.Drawing.Color.Black
        Me.diCostActEx.Increment = 1000R
        Me.diCostActEx.Location = New System.Drawing.Point(909, 403)
        Me.diCostActEx.MinValue = 0R
        Me.diCostActEx.Name = "diCostActEx"
        Me.diCostActEx.Size = New System.Drawing.Size(153, 25)
        Me.diCostActEx.TabIndex = 12
        '
        'lbDescrip
        '
        Me.lbDescrip.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbDescrip.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbDescrip.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lbDescrip.ForeColor = System.Drawing.Color.Black
        Me.lbDescrip.Location = New System.Drawing.Point(154, 95)
        Me.lbDescrip.Name = "lbDescrip"
        Me.lbDescrip.Size = New System.Drawing.Size(407, 23)
        Me.lbDescrip.TabIndex = 253
        Me.lbDescrip.Text = "-"
        '
        'diPrecio2
        '
        '
        '
        '
        Me.diPrecio2.BackColor = System.Drawing.Color.White
        Me.diPrecio2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecio2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecio2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecio2.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecio2.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Special
        Me.diPrecio2.ForeColor = System.Drawing.Color.Black
        Me.diPrecio2.Increment = 1000R
        Me.diPrecio2.Location = New System.Drawing.Point(369, 235)
        Me.diPrecio2.Name = "diPrecio2"
        Me.diPrecio2.Size = New System.Drawing.Size(135, 25)
        Me.diPrecio2.TabIndex = 5
        '
        'diPrecioU2
        '
        '
        '
        '
        Me.diPrecioU2.BackColor = System.Drawing.Color.White
        Me.diPrecioU2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecioU2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecioU2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecioU2.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecioU2.ForeColor = System.Drawing.Color.Black
        Me.diPrecioU2.Increment = 1000R
        Me.diPrecioU2.Location = New System.Drawing.Point(656, 235)
        Me.diPrecioU2.Name = "diPrecioU2"
        Me.diPrecioU2.Size = New System.Drawing.Size(161, 25)
        Me.diPrecioU2.TabIndex = 15
        '
        'LabelX33
        '
        Me.LabelX33.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX33.ForeColor = System.Drawing.Color.Black
        Me.LabelX33.Location = New System.Drawing.Point(558, 231)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(69, 23)
        Me.LabelX33.TabIndex = 257
        Me.LabelX33.Text = "U/Medida"
        '
        'diPrecio2Ex
        '
        '
        '
        '
        Me.diPrecio2Ex.BackColor = System.Drawing.Color.White
        Me.diPrecio2Ex.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecio2Ex.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecio2Ex.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecio2Ex.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecio2Ex.DisplayFormat = "$ ,#,##0.00"
        Me.diPrecio2Ex.ForeColor = System.Drawing.Color.Black
        Me.diPrecio2Ex.Increment = 1000R
        Me.diPrecio2Ex.Location = New System.Drawing.Point(909, 333)
        Me.diPrecio2Ex.MinValue = 0R
        Me.diPrecio2Ex.Name = "diPrecio2Ex"
        Me.diPrecio2Ex.Size = New System.Drawing.Size(153, 25)
        Me.diPrecio2Ex.TabIndex = 10
        '
        'lbFactor
        '
        Me.lbFactor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbFactor.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lbFactor.ForeColor = System.Drawing.Color.Black
        Me.lbFactor.Location = New System.Drawing.Point(818, 403)
        Me.lbFactor.Name = "lbFactor"
        Me.lbFactor.Size = New System.Drawing.Size(85, 23)
        Me.lbFactor.TabIndex = 258
        Me.lbFactor.Text = "-"
        '
        'diPrecioU1
        '
        '
        '
        '
        Me.diPrecioU1.BackColor = System.Drawing.Color.White
        Me.diPrecioU1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecioU1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecioU1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecioU1.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecioU1.ForeColor = System.Drawing.Color.Black
        Me.diPrecioU1.Increment = 1000R
        Me.diPrecioU1.Location = New System.Drawing.Point(656, 137)
        Me.diPrecioU1.Name = "diPrecioU1"
        Me.diPrecioU1.Size = New System.Drawing.Size(161, 25)
        Me.diPrecioU1.TabIndex = 14
        '
        'LabelX32
        '
        Me.LabelX32.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX32.ForeColor = System.Drawing.Color.Black
        Me.LabelX32.Location = New System.Drawing.Point(369, 136)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(135, 33)
        Me.LabelX32.TabIndex = 260
        Me.LabelX32.Text = "Precio Lista"
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.ForeColor = System.Drawing.Color.Black
        Me.LabelX10.Location = New System.Drawing.Point(558, 140)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(61, 23)
        Me.LabelX10.TabIndex = 261
        Me.LabelX10.Text = "U/Med"
        '
        'diPrecio1
        '
        '
        '
        '
        Me.diPrecio1.BackColor = System.Drawing.Color.White
        Me.diPrecio1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecio1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecio1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecio1.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecio1.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Special
        Me.diPrecio1.ForeColor = System.Drawing.Color.Black
        Me.diPrecio1.Increment = 1000R
        Me.diPrecio1.Location = New System.Drawing.Point(369, 136)
        Me.diPrecio1.Name = "diPrecio1"
        Me.diPrecio1.Size = New System.Drawing.Size(135, 25)
        Me.diPrecio1.TabIndex = 3
        '
        'diPrecioU3
        '
        '
        '
        '
        Me.diPrecioU3.BackColor = System.Drawing.Color.White
        Me.diPrecioU3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecioU3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecioU3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecioU3.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecioU3.ForeColor = System.Drawing.Color.Black
        Me.diPrecioU3.Increment = 1000R
        Me.diPrecioU3.Location = New System.Drawing.Point(656, 336)
        Me.diPrecioU3.Name = "diPrecioU3"
        Me.diPrecioU3.Size = New System.Drawing.Size(161, 25)
        Me.diPrecioU3.TabIndex = 9
        '
        'LabelX31
        '
        Me.LabelX31.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX31.ForeColor = System.Drawing.Color.Black
        Me.LabelX31.Location = New System.Drawing.Point(369, 334)
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.Size = New System.Drawing.Size(135, 33)
        Me.LabelX31.TabIndex = 264
        Me.LabelX31.Text = "Precio Lista"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(558, 339)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(61, 23)
        Me.LabelX2.TabIndex = 265
        Me.LabelX2.Text = "U/Med"
        '
        'diPrecio3
        '
        '
        '
        '
        Me.diPrecio3.BackColor = System.Drawing.Color.White
        Me.diPrecio3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecio3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecio3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecio3.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecio3.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Special
        Me.diPrecio3.ForeColor = System.Drawing.Color.Black
        Me.diPrecio3.Increment = 1000R
        Me.diPrecio3.Location = New System.Drawing.Point(369, 336)
        Me.diPrecio3.Name = "diPrecio3"
        Me.diPrecio3.Size = New System.Drawing.Size(135, 25)
        Me.diPrecio3.TabIndex = 7
        '
        'LabelX34
        '
        Me.LabelX34.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX34.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX34.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.LabelX34.ForeColor = System.Drawing.Color.Black
        Me.LabelX34.Location = New System.Drawing.Point(558, 403)
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.Size = New System.Drawing.Size(255, 23)
        Me.LabelX34.TabIndex = 267
        Me.LabelX34.Text = "Costo Prom. Actualizado"
        '
        'diCostPro
        '
        '
        '
        '
        Me.diCostPro.BackColor = System.Drawing.Color.White
        Me.diCostPro.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diCostPro.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diCostPro.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diCostPro.DisabledForeColor = System.Drawing.Color.Black
        Me.diCostPro.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Special
        Me.diCostPro.ForeColor = System.Drawing.Color.Black
        Me.diCostPro.Increment = 1000R
        Me.diCostPro.Location = New System.Drawing.Point(369, 437)
        Me.diCostPro.Name = "diCostPro"
        Me.diCostPro.Size = New System.Drawing.Size(135, 25)
        Me.diCostPro.TabIndex = 11
        '
        'diPrecio1Ex
        '
        '
        '
        '
        Me.diPrecio1Ex.BackColor = System.Drawing.Color.White
        Me.diPrecio1Ex.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diPrecio1Ex.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diPrecio1Ex.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diPrecio1Ex.DisabledForeColor = System.Drawing.Color.Black
        Me.diPrecio1Ex.DisplayFormat = "$ ,#,##0.00"
        Me.diPrecio1Ex.ForeColor = System.Drawing.Color.Black
        Me.diPrecio1Ex.Increment = 1000R
        Me.diPrecio1Ex.Location = New System.Drawing.Point(909, 103)
        Me.diPrecio1Ex.MinValue = 0R
        Me.diPrecio1Ex.Name = "diPrecio1Ex"
        Me.diPrecio1Ex.Size = New System.Drawing.Size(153, 25)
        Me.diPrecio1Ex.TabIndex = 9
        '
        'lbRefere
        '
        Me.lbRefere.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbRefere.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbRefere.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lbRefere.ForeColor = System.Drawing.Color.Black
        Me.lbRefere.Location = New System.Drawing.Point(369, 271)
        Me.lbRefere.Name = "lbRefere"
        Me.lbRefere.Size = New System.Drawing.Size(692, 23)
        Me.lbRefere.TabIndex = 269
        Me.lbRefere.Text = "-"
        '
        'diCostAct
        '
        '
        '
        '
        Me.diCostAct.BackColor = System.Drawing.Color.White
        Me.diCostAct.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diCostAct.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diCostAct.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diCostAct.DisabledForeColor = System.Drawing.Color.Black
        Me.diCostAct.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Special
        Me.diCostAct.ForeColor = System.Drawing.Color.Black
        Me.diCostAct.Increment = 1000R
        Me.diCostAct.Location = New System.Drawing.Point(369, 403)
        Me.diCostAct.Name = "diCostAct"
        Me.diCostAct.Size = New System.Drawing.Size(135, 25)
        Me.diCostAct.TabIndex = 10
        '
        'diCostAnt
        '
        '
        '
        '
        Me.diCostAnt.BackColor = System.Drawing.Color.White
        Me.diCostAnt.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diCostAnt.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diCostAnt.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diCostAnt.DisabledForeColor = System.Drawing.Color.Black
        Me.diCostAnt.FieldNavigation = DevComponents.Editors.eInputFieldNavigation.Special
        Me.diCostAnt.ForeColor = System.Drawing.Color.Black
        Me.diCostAnt.Increment = 1000R
        Me.diCostAnt.Location = New System.Drawing.Point(369, 471)
        Me.diCostAnt.Name = "diCostAnt"
        Me.diCostAnt.Size = New System.Drawing.Size(135, 25)
        Me.diCostAnt.TabIndex = 11
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(369, 473)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(135, 23)
        Me.LabelX1.TabIndex = 273
        Me.LabelX1.Text = "Costo Prom. Anterior"
        '
        'lbIncluyeImpuestos
        '
        Me.lbIncluyeImpuestos.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbIncluyeImpuestos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbIncluyeImpuestos.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lbIncluyeImpuestos.ForeColor = System.Drawing.Color.Black
        Me.lbIncluyeImpuestos.Location = New System.Drawing.Point(705, 29)
        Me.lbIncluyeImpuestos.Name = "lbIncluyeImpuestos"
        Me.lbIncluyeImpuestos.Size = New System.Drawing.Size(200, 23)
        Me.lbIncluyeImpuestos.TabIndex = 274
        Me.lbIncluyeImpuestos.Text = ""
        '
        'lbCodBar
        '
        Me.lbCodBar.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbCodBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbCodBar.ForeColor = System.Drawing.Color.DimGray
        Me.lbCodBar.Location = New System.Drawing.Point(892, 8)
        Me.lbCodBar.Name = "lbCodBar"
        Me.lbCodBar.Size = New System.Drawing.Size(174, 23)
        Me.lbCodBar.TabIndex = 275
        Me.lbCodBar.Text = "Info del producto"
        Me.lbCodBar.Visible = False
        '
        'lbFactorItem
        '
        Me.lbFactorItem.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbFactorItem.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbFactorItem.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lbFactorItem.ForeColor = System.Drawing.Color.Black
        Me.lbFactorItem.Location = New System.Drawing.Point(880, 403)
        Me.lbFactorItem.Name = "lbFactorItem"
        Me.lbFactorItem.Size = New System.Drawing.Size(23, 23)
        Me.lbFactorItem.TabIndex = 279
        Me.lbFactorItem.Text = "-"
        '
        'FrmMaestroItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1079, 646)
        Me.Controls.Add(Me.lbFactorItem)
        Me.Controls.Add(Me.lbCodBar)
        Me.Controls.Add(Me.lbIncluyeImpuestos)
        Me.Controls.Add(Me.lbCodprod)
        Me.Controls.Add(Me.LabelX11)
        Me.Controls.Add(Me.txProducto)
        Me.Controls.Add(Me.dgProductos)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.LabelX28)
        Me.Controls.Add(Me.lbDescripEmpaque)
        Me.Controls.Add(Me.LabelX27)
        Me.Controls.Add(Me.diPrecio3Ex)
        Me.Controls.Add(Me.LabelX29)
        Me.Controls.Add(Me.diPrecio1UEx)
        Me.Controls.Add(Me.diCostProEx)
        Me.Controls.Add(Me.LabelX12)
        Me.Controls.Add(Me.ckActivo)
        Me.Controls.Add(Me.diPrecio2UEx)
        Me.Controls.Add(Me.diCostAntEx)
        Me.Controls.Add(Me.LabelX13)
        Me.Controls.Add(Me.btActualizarPrecios)
        Me.Controls.Add(Me.diPrecio3UEx)
        Me.Controls.Add(Me.diCostActEx)
        Me.Controls.Add(Me.lbDescrip)
        Me.Controls.Add(Me.diPrecio2)
        Me.Controls.Add(Me.diPrecioU2)
        Me.Controls.Add(Me.LabelX33)
        Me.Controls.Add(Me.diPrecio2Ex)
        Me.Controls.Add(Me.lbFactor)
        Me.Controls.Add(Me.diPrecioU1)
        Me.Controls.Add(Me.LabelX32)
        Me.Controls.Add(Me.LabelX10)
        Me.Controls.Add(Me.diPrecio1)
        Me.Controls.Add(Me.diPrecioU3)
        Me.Controls.Add(Me.LabelX31)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.diPrecio3)
        Me.Controls.Add(Me.LabelX34)
        Me.Controls.Add(Me.diCostPro)
        Me.Controls.Add(Me.diPrecio1Ex)
        Me.Controls.Add(Me.lbRefere)
        Me.Controls.Add(Me.diCostAct)
        Me.Controls.Add(Me.diCostAnt)
        Me.Controls.Add(Me.LabelX1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMaestroItems"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Maestro de productos Lista de precios"
        CType(Me.dgProductos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecio3Ex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecio1UEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diCostProEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecio2UEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diCostAntEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecio3UEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diCostActEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecio2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecioU2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecio2Ex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecioU1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecio1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecioU3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecio3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diCostPro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diPrecio1Ex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diCostAct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diCostAnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
