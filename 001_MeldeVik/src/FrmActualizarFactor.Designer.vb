<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmActualizarFactor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmActualizarFactor))
        Me.ckDiferenteRefere = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckDiferenteMarca = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckActualizarLotes = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cbRendodeo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ckActualizarCostos = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX44 = New DevComponents.DotNetBar.LabelX()
        Me.dgvFactorLog = New System.Windows.Forms.DataGridView()
        Me.LabelX41 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX42 = New DevComponents.DotNetBar.LabelX()
        Me.txRefereFactor = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cbFactorOrigen = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX40 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.txMarcasFactor = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.btActualizarFactor = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.diFactor = New DevComponents.Editors.DoubleInput()
        Me.lbIncluyeImpuestosA = New DevComponents.DotNetBar.LabelX()
        Me.cbInstancias = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ckActualizarPrecios = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ckSoloSimplitPOS = New DevComponents.DotNetBar.Controls.CheckBoxX()
        CType(Me.dgvFactorLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ckDiferenteRefere
        '
        Me.ckDiferenteRefere.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckDiferenteRefere.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckDiferenteRefere.ForeColor = System.Drawing.Color.Black
        Me.ckDiferenteRefere.Location = New System.Drawing.Point(10, 121)
        Me.ckDiferenteRefere.Name = "ckDiferenteRefere"
        Me.ckDiferenteRefere.Size = New System.Drawing.Size(212, 23)
        Me.ckDiferenteRefere.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckDiferenteRefere.TabIndex = 29
        Me.ckDiferenteRefere.Text = "Diferente"
        '
        'ckDiferenteMarca
        '
        Me.ckDiferenteMarca.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckDiferenteMarca.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckDiferenteMarca.ForeColor = System.Drawing.Color.Black
        Me.ckDiferenteMarca.Location = New System.Drawing.Point(10, 92)
        Me.ckDiferenteMarca.Name = "ckDiferenteMarca"
        Me.ckDiferenteMarca.Size = New System.Drawing.Size(212, 23)
        Me.ckDiferenteMarca.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckDiferenteMarca.TabIndex = 28
        Me.ckDiferenteMarca.Text = "Diferente"
        '
        'ckActualizarLotes
        '
        Me.ckActualizarLotes.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActualizarLotes.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActualizarLotes.ForeColor = System.Drawing.Color.Black
        Me.ckActualizarLotes.Location = New System.Drawing.Point(29, 228)
        Me.ckActualizarLotes.Name = "ckActualizarLotes"
        Me.ckActualizarLotes.Size = New System.Drawing.Size(193, 23)
        Me.ckActualizarLotes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckActualizarLotes.TabIndex = 33
        Me.ckActualizarLotes.Text = "Actualizar Lotes"
        '
        'cbRendodeo
        '
        Me.cbRendodeo.DisplayMember = "Text"
        Me.cbRendodeo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbRendodeo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRendodeo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRendodeo.ForeColor = System.Drawing.Color.Black
        Me.cbRendodeo.FormattingEnabled = True
        Me.cbRendodeo.ItemHeight = 19
        Me.cbRendodeo.Location = New System.Drawing.Point(10, 282)
        Me.cbRendodeo.Name = "cbRendodeo"
        Me.cbRendodeo.Size = New System.Drawing.Size(118, 25)
        Me.cbRendodeo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cbRendodeo.TabIndex = 48
        '
        'ckActualizarCostos
        '
        Me.ckActualizarCostos.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActualizarCostos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActualizarCostos.ForeColor = System.Drawing.Color.Black
        Me.ckActualizarCostos.Location = New System.Drawing.Point(246, 142)
        Me.ckActualizarCostos.Name = "ckActualizarCostos"
        Me.ckActualizarCostos.Size = New System.Drawing.Size(255, 23)
        Me.ckActualizarCostos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckActualizarCostos.TabIndex = 7
        Me.ckActualizarCostos.Text = "Actualizar Costos"
        '
        'LabelX44
        '
        Me.LabelX44.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX44.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX44.ForeColor = System.Drawing.Color.Black
        Me.LabelX44.Location = New System.Drawing.Point(10, 263)
        Me.LabelX44.Name = "LabelX44"
        Me.LabelX44.Size = New System.Drawing.Size(118, 23)
        Me.LabelX44.TabIndex = 47
        Me.LabelX44.Text = "Redondeo"
        '
        'dgvFactorLog
        '
        Me.dgvFactorLog.AllowUserToAddRows = False
        Me.dgvFactorLog.AllowUserToDeleteRows = False
        Me.dgvFactorLog.AllowUserToOrderColumns = True
        Me.dgvFactorLog.AllowUserToResizeColumns = False
        Me.dgvFactorLog.AllowUserToResizeRows = False
        Me.dgvFactorLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFactorLog.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvFactorLog.BackgroundColor = System.Drawing.Color.White
        Me.dgvFactorLog.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvFactorLog.ColumnHeadersHeight = 25
        Me.dgvFactorLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvFactorLog.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvFactorLog.GridColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.dgvFactorLog.Location = New System.Drawing.Point(635, 38)
        Me.dgvFactorLog.MultiSelect = False
        Me.dgvFactorLog.Name = "dgvFactorLog"
        Me.dgvFactorLog.RowHeadersWidth = 30
        Me.dgvFactorLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.dgvFactorLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFactorLog.Size = New System.Drawing.Size(603, 302)
        Me.dgvFactorLog.TabIndex = 165
        '
        'LabelX41
        '
        Me.LabelX41.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX41.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX41.ForeColor = System.Drawing.Color.Black
        Me.LabelX41.Location = New System.Drawing.Point(635, 14)
        Me.LabelX41.Name = "LabelX41"
        Me.LabelX41.Size = New System.Drawing.Size(257, 23)
        Me.LabelX41.TabIndex = 164
        Me.LabelX41.Text = "Log Actualizacion"
        '
        'LabelX42
        '
        Me.LabelX42.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX42.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX42.ForeColor = System.Drawing.Color.Black
        Me.LabelX42.Location = New System.Drawing.Point(10, 202)
        Me.LabelX42.Name = "LabelX42"
        Me.LabelX42.Size = New System.Drawing.Size(212, 23)
        Me.LabelX42.TabIndex = 163
        Me.LabelX42.Text = "Referencia"
        '
        'txRefereFactor
        '
        Me.txRefereFactor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txRefereFactor.Border.Class = "TextBoxBorder"
        Me.txRefereFactor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txRefereFactor.DisabledBackColor = System.Drawing.Color.White
        Me.txRefereFactor.ForeColor = System.Drawing.Color.Black
        Me.txRefereFactor.Location = New System.Drawing.Point(337, 200)
        Me.txRefereFactor.MaxLength = 20
        Me.txRefereFactor.Name = "txRefereFactor"
        Me.txRefereFactor.Size = New System.Drawing.Size(160, 25)
        Me.txRefereFactor.TabIndex = 11
        Me.txRefereFactor.WatermarkText = "Buscar sólo esta referencia"
        '
        'cbFactorOrigen
        '
        Me.cbFactorOrigen.DisplayMember = "Text"
        Me.cbFactorOrigen.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbFactorOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFactorOrigen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFactorOrigen.ForeColor = System.Drawing.Color.Black
        Me.cbFactorOrigen.FormattingEnabled = True
        Me.cbFactorOrigen.ItemHeight = 19
        Me.cbFactorOrigen.Location = New System.Drawing.Point(337, 63)
        Me.cbFactorOrigen.Name = "cbFactorOrigen"
        Me.cbFactorOrigen.Size = New System.Drawing.Size(160, 25)
        Me.cbFactorOrigen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cbFactorOrigen.TabIndex = 154
        '
        'LabelX40
        '
        Me.LabelX40.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX40.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX40.ForeColor = System.Drawing.Color.Black
        Me.LabelX40.Location = New System.Drawing.Point(337, 38)
        Me.LabelX40.Name = "LabelX40"
        Me.LabelX40.Size = New System.Drawing.Size(160, 23)
        Me.LabelX40.TabIndex = 153
        Me.LabelX40.Text = "Factor Origen"
        '
        'LabelX39
        '
        Me.LabelX39.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelX39.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX39.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX39.ForeColor = System.Drawing.Color.Black
        Me.LabelX39.Location = New System.Drawing.Point(201, 357)
        Me.LabelX39.Name = "LabelX39"
        Me.LabelX39.Size = New System.Drawing.Size(248, 23)
        Me.LabelX39.TabIndex = 162
        Me.LabelX39.Text = resources.GetString("LabelX39.Text")
        Me.LabelX39.WordWrap = True
        '
        'LabelX37
        '
        Me.LabelX37.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX37.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX37.ForeColor = System.Drawing.Color.Black
        Me.LabelX37.Location = New System.Drawing.Point(10, 419)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(121, 23)
        Me.LabelX37.TabIndex = 13
        Me.LabelX37.Text = "Marcas"
        '
        'txMarcasFactor
        '
        Me.txMarcasFactor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txMarcasFactor.Border.Class = "TextBoxBorder"
        Me.txMarcasFactor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txMarcasFactor.DisabledBackColor = System.Drawing.Color.White
        Me.txMarcasFactor.ForeColor = System.Drawing.Color.Black
        Me.txMarcasFactor.Location = New System.Drawing.Point(10, 438)
        Me.txMarcasFactor.MaxLength = 20
        Me.txMarcasFactor.Name = "txMarcasFactor"
        Me.txMarcasFactor.Size = New System.Drawing.Size(121, 25)
        Me.txMarcasFactor.TabIndex = 15
        Me.txMarcasFactor.WatermarkText = "Activar Marcas"
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX17.ForeColor = System.Drawing.Color.Black
        Me.LabelX17.Location = New System.Drawing.Point(8, 14)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(244, 23)
        Me.LabelX17.TabIndex = 149
        Me.LabelX17.Text = "Actualizar Factor General"
        '
        'btActualizarFactor
        '
        Me.btActualizarFactor.AccessibleRole = System.Windows.Forms.AccessibleRole.PageTabList
        Me.btActualizarFactor.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btActualizarFactor.Location = New System.Drawing.Point(337, 446)
        Me.btActualizarFactor.Name = "btActualizarFactor"
        Me.btActualizarFactor.Size = New System.Drawing.Size(144, 31)
        Me.btActualizarFactor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btActualizarFactor.TabIndex = 19
        Me.btActualizarFactor.Visible = False
        Me.btActualizarFactor.Text = "Modificar"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(10, 63)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(322, 23)
        Me.LabelX6.TabIndex = 134
        Me.LabelX6.Text = "Factor"
        '
        'diFactor
        '
        Me.diFactor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.diFactor.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.diFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.diFactor.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.diFactor.DisplayFormat = "#,###,###,##0.0000"
        Me.diFactor.ForeColor = System.Drawing.Color.Black
        Me.diFactor.Increment = 1.0R
        Me.diFactor.Location = New System.Drawing.Point(10, 92)
        Me.diFactor.MinValue = 0R
        Me.diFactor.Name = "diFactor"
        Me.diFactor.Size = New System.Drawing.Size(322, 23)
        Me.diFactor.TabIndex = 2
        '
        'lbIncluyeImpuestosA
        '
        Me.lbIncluyeImpuestosA.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lbIncluyeImpuestosA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbIncluyeImpuestosA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIncluyeImpuestosA.ForeColor = System.Drawing.Color.Black
        Me.lbIncluyeImpuestosA.Location = New System.Drawing.Point(342, 492)
        Me.lbIncluyeImpuestosA.Name = "lbIncluyeImpuestosA"
        Me.lbIncluyeImpuestosA.Size = New System.Drawing.Size(248, 20)
        Me.lbIncluyeImpuestosA.TabIndex = 165
        Me.lbIncluyeImpuestosA.Text = "Incluye Impuestos"
        '
        'cbInstancias
        '
        Me.cbInstancias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbInstancias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbInstancias.DisplayMember = "Text"
        Me.cbInstancias.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbInstancias.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbInstancias.ForeColor = System.Drawing.Color.Black
        Me.cbInstancias.FormattingEnabled = True
        Me.cbInstancias.ItemHeight = 19
        Me.cbInstancias.Location = New System.Drawing.Point(11, 382)
        Me.cbInstancias.Name = "cbInstancias"
        Me.cbInstancias.Size = New System.Drawing.Size(186, 25)
        Me.cbInstancias.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cbInstancias.TabIndex = 172
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(7, 357)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(190, 23)
        Me.LabelX5.TabIndex = 173
        Me.LabelX5.Text = "Instancia "
        '
        'ckActualizarPrecios
        '
        Me.ckActualizarPrecios.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckActualizarPrecios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckActualizarPrecios.Checked = True
        Me.ckActualizarPrecios.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckActualizarPrecios.CheckValue = "Y"
        Me.ckActualizarPrecios.ForeColor = System.Drawing.Color.Black
        Me.ckActualizarPrecios.Location = New System.Drawing.Point(246, 115)
        Me.ckActualizarPrecios.Name = "ckActualizarPrecios"
        Me.ckActualizarPrecios.Size = New System.Drawing.Size(255, 23)
        Me.ckActualizarPrecios.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckActualizarPrecios.TabIndex = 174
        Me.ckActualizarPrecios.Text = "Actualizar Precios"
        '
        'ckSoloSimplitPOS
        '
        Me.ckSoloSimplitPOS.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ckSoloSimplitPOS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ckSoloSimplitPOS.ForeColor = System.Drawing.Color.Black
        Me.ckSoloSimplitPOS.Location = New System.Drawing.Point(337, 279)
        Me.ckSoloSimplitPOS.Name = "ckSoloSimplitPOS"
        Me.ckSoloSimplitPOS.Size = New System.Drawing.Size(163, 23)
        Me.ckSoloSimplitPOS.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ckSoloSimplitPOS.TabIndex = 175
        Me.ckSoloSimplitPOS.Text = "SOLO PelneLia POS"
        '
        'FrmActualizarFactor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1250, 501)
        Me.Controls.Add(Me.ckSoloSimplitPOS)
        Me.Controls.Add(Me.ckActualizarPrecios)
        Me.Controls.Add(Me.cbInstancias)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.lbIncluyeImpuestosA)
        Me.Controls.Add(Me.ckDiferenteRefere)
        Me.Controls.Add(Me.ckDiferenteMarca)
        Me.Controls.Add(Me.ckActualizarLotes)
        Me.Controls.Add(Me.cbRendodeo)
        Me.Controls.Add(Me.ckActualizarCostos)
        Me.Controls.Add(Me.LabelX44)
        Me.Controls.Add(Me.dgvFactorLog)
        Me.Controls.Add(Me.LabelX41)
        Me.Controls.Add(Me.LabelX42)
        Me.Controls.Add(Me.txRefereFactor)
        Me.Controls.Add(Me.cbFactorOrigen)
        Me.Controls.Add(Me.LabelX40)
        Me.Controls.Add(Me.LabelX39)
        Me.Controls.Add(Me.LabelX37)
        Me.Controls.Add(Me.txMarcasFactor)
        Me.Controls.Add(Me.LabelX17)
        Me.Controls.Add(Me.btActualizarFactor)
        Me.Controls.Add(Me.LabelX6)
        Me.Controls.Add(Me.diFactor)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmActualizarFactor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modificar Factor"
        CType(Me.dgvFactorLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ckDiferenteRefere As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckDiferenteMarca As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckActualizarLotes As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cbRendodeo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Private WithEvents ckActualizarCostos As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX44 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dgvFactorLog As System.Windows.Forms.DataGridView
    Friend WithEvents LabelX41 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX42 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txRefereFactor As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cbFactorOrigen As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX40 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX39 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX37 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txMarcasFactor As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btActualizarFactor As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents diFactor As DevComponents.Editors.DoubleInput
    Private WithEvents lbIncluyeImpuestosA As DevComponents.DotNetBar.LabelX
    Friend WithEvents cbInstancias As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Private WithEvents ckActualizarPrecios As DevComponents.DotNetBar.Controls.CheckBoxX
    Private WithEvents ckSoloSimplitPOS As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
