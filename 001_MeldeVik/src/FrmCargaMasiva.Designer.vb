Partial Class FrmCargaMasiva
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.msActualizarCostos = New MetroSuite.MetroSwitch()
        Me.LabelX45 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX43 = New DevComponents.DotNetBar.LabelX()
        Me.msSinInformacionDiv = New MetroSuite.MetroSwitch()
        Me.lbFactor = New DevComponents.DotNetBar.LabelX()
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX36 = New DevComponents.DotNetBar.LabelX()
        Me.txRefere = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.iiNoCompradosUltimosMeses = New DevComponents.Editors.IntegerInput()
        Me.iiCompradosUltimosMeses = New DevComponents.Editors.IntegerInput()
        Me.iiVendidosUltimosMeses = New DevComponents.Editors.IntegerInput()
        Me.iiMesesSinMovimientos = New DevComponents.Editors.IntegerInput()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.lblMsgTAX = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.msExistencia = New MetroSuite.MetroSwitch()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.msActualizarPrecios = New MetroSuite.MetroSwitch()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.lbCargaMasiva = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.lbProdExportados = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.lbProdLeidos = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.btActualizarExcel = New DevComponents.DotNetBar.ButtonX()
        Me.cbInstancias = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lbProdProcesados = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.btExportarExcel = New DevComponents.DotNetBar.ButtonX()
        Me.txMarca = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lbIncluyeImpuestosA = New DevComponents.DotNetBar.LabelX()
        Me.lbIncluyeImpuestosB = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.msPrecio1 = New MetroSuite.MetroSwitch()
        Me.msPrecio2 = New MetroSuite.MetroSwitch()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.msPrecio3 = New MetroSuite.MetroSwitch()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.pbItemsLeidos = New System.Windows.Forms.PictureBox()
        Me.pbItemsPorcesados = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.txCodProv = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txCodUbic = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txNumeroD = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lbProvDescrip = New DevComponents.DotNetBar.LabelX()
        Me.lbUbicDescrip = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.diFactor = New DevComponents.Editors.DoubleInput()
        Me.btProv = New DevComponents.DotNetBar.ButtonX()
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.msVerificarCostos = New MetroSuite.MetroSwitch()
        Me.cbTransaccion = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX40 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.msInfoUltimaCompra = New MetroSuite.MetroSwitch()
        CType(Me.iiNoCompradosUltimosMeses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiCompradosUltimosMeses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiVendidosUltimosMeses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiMesesSinMovimientos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbItemsLeidos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbItemsPorcesados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.diFactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msActualizarCostos
        '
        Me.msActualizarCostos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msActualizarCostos.BackColor = System.Drawing.Color.Transparent
        Me.msActualizarCostos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msActualizarCostos.BorderColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msActualizarCostos.CheckColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msActualizarCostos.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.msActualizarCostos.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short))
        Me.msActualizarCostos.ForeColor = System.Drawing.Color.Black
        Me.msActualizarCostos.HoverColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.msActualizarCostos.Location = New System.Drawing.Point(3796, 405)
        Me.msActualizarCostos.Name = "msActualizarCostos"
        Me.msActualizarCostos.Size = New System.Drawing.Size(745, 46)
        Me.msActualizarCostos.SwitchColor = System.Drawing.Color.White
        Me.msActualizarCostos.TabIndex = 915
        Me.msActualizarCostos.Text = " "
        '
        'LabelX45
        '
        Me.LabelX45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX45.BackColor = System.Drawing.Color.White
        Me.LabelX45.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX45.ForeColor = System.Drawing.Color.Black
        Me.LabelX45.Location = New System.Drawing.Point(3796, 32)
        Me.LabelX45.Name = "LabelX45"
        Me.LabelX45.Size = New System.Drawing.Size(745, 31)
        Me.LabelX45.TabIndex = 488
        Me.LabelX45.Text = "Actualizar Costos"
        '
        'LabelX43
        '
        Me.LabelX43.BackColor = System.Drawing.Color.White
        Me.LabelX43.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX43.ForeColor = System.Drawing.Color.Black
        Me.LabelX43.Location = New System.Drawing.Point(3796, 0)
        Me.LabelX43.Name = "LabelX43"
        Me.LabelX43.Size = New System.Drawing.Size(622, 31)
        Me.LabelX43.TabIndex = 911
        Me.LabelX43.Text = "Incluir Producto por Diveisa sin Información"
        '
        'msSinInformacionDiv
        '
        Me.msSinInformacionDiv.BackColor = System.Drawing.Color.Transparent
        Me.msSinInformacionDiv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msSinInformacionDiv.BorderColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msSinInformacionDiv.CheckColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msSinInformacionDiv.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.msSinInformacionDiv.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short))
        Me.msSinInformacionDiv.ForeColor = System.Drawing.Color.Black
        Me.msSinInformacionDiv.HoverColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.msSinInformacionDiv.Location = New System.Drawing.Point(4420, 0)
        Me.msSinInformacionDiv.Name = "msSinInformacionDiv"
        Me.msSinInformacionDiv.Size = New System.Drawing.Size(121, 31)
        Me.msSinInformacionDiv.SwitchColor = System.Drawing.Color.White
        Me.msSinInformacionDiv.TabIndex = 910
        Me.msSinInformacionDiv.Text = " "
        '
        'lbFactor
        '
        Me.lbFactor.BackColor = System.Drawing.Color.White
        Me.lbFactor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbFactor.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFactor.ForeColor = System.Drawing.Color.Black
        Me.lbFactor.Location = New System.Drawing.Point(3162, 6)
        Me.lbFactor.Name = "lbFactor"
        Me.lbFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbFactor.Size = New System.Drawing.Size(201, 20)
        Me.lbFactor.TabIndex = 765
        Me.lbFactor.Text = "Factor %"
        '
        'LabelX38
        '
        Me.LabelX38.BackColor = System.Drawing.Color.White
        Me.LabelX38.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX38.ForeColor = System.Drawing.Color.Black
        Me.LabelX38.Location = New System.Drawing.Point(4031, 1696)
        Me.LabelX38.Name = "LabelX38"
        Me.LabelX38.Size = New System.Drawing.Size(377, 31)
        Me.LabelX38.TabIndex = 742
        Me.LabelX38.Text = "Número #:"
        '
        'LabelX36
        '
        Me.LabelX36.BackColor = System.Drawing.Color.White
        Me.LabelX36.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX36.ForeColor = System.Drawing.Color.Black
        Me.LabelX36.Location = New System.Drawing.Point(1967, 1729)
        Me.LabelX36.Name = "LabelX36"
        Me.LabelX36.Size = New System.Drawing.Size(378, 31)
        Me.LabelX36.TabIndex = 555
        Me.LabelX36.Text = "Referencia"
        '
        'txRefere
        '
        Me.txRefere.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txRefere.Border.Class = "TextBoxBorder"
        Me.txRefere.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txRefere.DisabledBackColor = System.Drawing.Color.White
        Me.txRefere.ForeColor = System.Drawing.Color.Black
        Me.txRefere.Location = New System.Drawing.Point(3505, 239)
        Me.txRefere.MaxLength = 40
        Me.txRefere.Name = "txRefere"
        Me.txRefere.Size = New System.Drawing.Size(1036, 27)
        Me.txRefere.TabIndex = 544
        '
        'LabelX30
        '
        Me.LabelX30.BackColor = System.Drawing.Color.White
        Me.LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX30.ForeColor = System.Drawing.Color.Black
        Me.LabelX30.Location = New System.Drawing.Point(2236, 234)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(1261, 31)
        Me.LabelX30.TabIndex = 526
        Me.LabelX30.Text = "Número de piezas a ser vendidas en los  últimos 3 meses: "
        '
        'iiNoCompradosUltimosMeses
        '
        Me.iiNoCompradosUltimosMeses.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.iiNoCompradosUltimosMeses.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiNoCompradosUltimosMeses.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiNoCompradosUltimosMeses.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiNoCompradosUltimosMeses.ForeColor = System.Drawing.Color.Black
        Me.iiNoCompradosUltimosMeses.Location = New System.Drawing.Point(3505, 285)
        Me.iiNoCompradosUltimosMeses.MaxValue = 999999
        Me.iiNoCompradosUltimosMeses.MinValue = -999999
        Me.iiNoCompradosUltimosMeses.Name = "iiNoCompradosUltimosMeses"
        Me.iiNoCompradosUltimosMeses.Size = New System.Drawing.Size(1036, 27)
        Me.iiNoCompradosUltimosMeses.TabIndex = 527
        '
        'iiCompradosUltimosMeses
        '
        Me.iiCompradosUltimosMeses.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.iiCompradosUltimosMeses.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiCompradosUltimosMeses.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiCompradosUltimosMeses.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiCompradosUltimosMeses.ForeColor = System.Drawing.Color.Black
        Me.iiCompradosUltimosMeses.Location = New System.Drawing.Point(3505, 331)
        Me.iiCompradosUltimosMeses.MaxValue = 999999
        Me.iiCompradosUltimosMeses.MinValue = -999999
        Me.iiCompradosUltimosMeses.Name = "iiCompradosUltimosMeses"
        Me.iiCompradosUltimosMeses.Size = New System.Drawing.Size(1036, 27)
        Me.iiCompradosUltimosMeses.TabIndex = 528
        '
        'iiVendidosUltimosMeses
        '
        Me.iiVendidosUltimosMeses.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.iiVendidosUltimosMeses.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiVendidosUltimosMeses.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiVendidosUltimosMeses.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiVendidosUltimosMeses.ForeColor = System.Drawing.Color.Black
        Me.iiVendidosUltimosMeses.Location = New System.Drawing.Point(3505, 377)
        Me.iiVendidosUltimosMeses.MaxValue = 999999
        Me.iiVendidosUltimosMeses.MinValue = -999999
        Me.iiVendidosUltimosMeses.Name = "iiVendidosUltimosMeses"
        Me.iiVendidosUltimosMeses.Size = New System.Drawing.Size(1036, 27)
        Me.iiVendidosUltimosMeses.TabIndex = 529
        '
        'iiMesesSinMovimientos
        '
        Me.iiMesesSinMovimientos.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.iiMesesSinMovimientos.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiMesesSinMovimientos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiMesesSinMovimientos.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiMesesSinMovimientos.ForeColor = System.Drawing.Color.Black
        Me.iiMesesSinMovimientos.Location = New System.Drawing.Point(3505, 423)
        Me.iiMesesSinMovimientos.MaxValue = 999999
        Me.iiMesesSinMovimientos.MinValue = -999999
        Me.iiMesesSinMovimientos.Name = "iiMesesSinMovimientos"
        Me.iiMesesSinMovimientos.Size = New System.Drawing.Size(1036, 27)
        Me.iiMesesSinMovimientos.TabIndex = 530
        '
        'LabelX25
        '
        Me.LabelX25.BackColor = System.Drawing.Color.White
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.ForeColor = System.Drawing.Color.Black
        Me.LabelX25.Location = New System.Drawing.Point(2447, 280)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(1050, 31)
        Me.LabelX25.TabIndex = 525
        Me.LabelX25.Text = "Número de piezas compradas y aún sin vender:"
        '
        'LabelX26
        '
        Me.LabelX26.BackColor = System.Drawing.Color.White
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX26.ForeColor = System.Drawing.Color.Black
        Me.LabelX26.Location = New System.Drawing.Point(1978, 326)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(1519, 31)
        Me.LabelX26.TabIndex = 524
        Me.LabelX26.Text = "Número de piezas compradas en los últimos 3 meses: "
        '
        'LabelX24
        '
        Me.LabelX24.BackColor = System.Drawing.Color.White
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.ForeColor = System.Drawing.Color.Black
        Me.LabelX24.Location = New System.Drawing.Point(2320, 372)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(1177, 31)
        Me.LabelX24.TabIndex = 523
        Me.LabelX24.Text = "Número de días sin movinientes en inventario:"
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.White
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(2511, 418)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(986, 31)
        Me.LabelX4.TabIndex = 521
        Me.LabelX4.Text = "Observaciones de existencia Mínima:"
        '
        'lblMsgTAX
        '
        Me.lblMsgTAX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsgTAX.BackColor = System.Drawing.Color.White
        Me.lblMsgTAX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMsgTAX.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgTAX.ForeColor = System.Drawing.Color.Black
        Me.lblMsgTAX.Location = New System.Drawing.Point(3796, 675)
        Me.lblMsgTAX.Name = "lblMsgTAX"
        Me.lblMsgTAX.Size = New System.Drawing.Size(745, 63)
        Me.lblMsgTAX.TabIndex = 482
        Me.lblMsgTAX.Text = "DE CLIC AQUI PARA DESCONTAR LOS CAMBIOS "
        Me.lblMsgTAX.WordWrap = True
        '
        'LabelX20
        '
        Me.LabelX20.BackColor = System.Drawing.Color.White
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.ForeColor = System.Drawing.Color.Black
        Me.LabelX20.Location = New System.Drawing.Point(3159, 1545)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(330, 63)
        Me.LabelX20.TabIndex = 474
        Me.LabelX20.Text = "El Producto  no está configurado para  llevar existencias"
        '
        'msExistencia
        '
        Me.msExistencia.BackColor = System.Drawing.Color.Transparent
        Me.msExistencia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msExistencia.BorderColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msExistencia.CheckColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msExistencia.Checked = True
        Me.msExistencia.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.msExistencia.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short))
        Me.msExistencia.ForeColor = System.Drawing.Color.Black
        Me.msExistencia.HoverColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.msExistencia.Location = New System.Drawing.Point(3796, 558)
        Me.msExistencia.Name = "msExistencia"
        Me.msExistencia.Size = New System.Drawing.Size(745, 46)
        Me.msExistencia.SwitchColor = System.Drawing.Color.White
        Me.msExistencia.TabIndex = 473
        Me.msExistencia.Text = " "
        '
        'LabelX19
        '
        Me.LabelX19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX19.BackColor = System.Drawing.Color.White
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.ForeColor = System.Drawing.Color.Black
        Me.LabelX19.Location = New System.Drawing.Point(3796, 129)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(745, 31)
        Me.LabelX19.TabIndex = 472
        Me.LabelX19.Text = "Actualiza Precios"
        '
        'msActualizarPrecios
        '
        Me.msActualizarPrecios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msActualizarPrecios.BackColor = System.Drawing.Color.Transparent
        Me.msActualizarPrecios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msActualizarPrecios.BorderColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msActualizarPrecios.CheckColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msActualizarPrecios.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.msActualizarPrecios.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short))
        Me.msActualizarPrecios.ForeColor = System.Drawing.Color.Black
        Me.msActualizarPrecios.HoverColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.msActualizarPrecios.Location = New System.Drawing.Point(3796, 162)
        Me.msActualizarPrecios.Name = "msActualizarPrecios"
        Me.msActualizarPrecios.Size = New System.Drawing.Size(745, 46)
        Me.msActualizarPrecios.SwitchColor = System.Drawing.Color.White
        Me.msActualizarPrecios.TabIndex = 471
        Me.msActualizarPrecios.Text = " "
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.White
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX16.ForeColor = System.Drawing.Color.Black
        Me.LabelX16.Location = New System.Drawing.Point(3159, 5)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(331, 20)
        Me.LabelX16.TabIndex = 448
        Me.LabelX16.Text = "Instancias DBFs"
        '
        'LabelX8
        '
        Me.LabelX8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX8.BackColor = System.Drawing.Color.White
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.ForeColor = System.Drawing.Color.Black
        Me.LabelX8.Location = New System.Drawing.Point(3796, 401)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(745, 63)
        Me.LabelX8.TabIndex = 441
        Me.LabelX8.Text = "Descargar Layout y mapa de Carga Masiva "
        '
        'lbCargaMasiva
        '
        Me.lbCargaMasiva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCargaMasiva.BackColor = System.Drawing.Color.White
        Me.lbCargaMasiva.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbCargaMasiva.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCargaMasiva.ForeColor = System.Drawing.Color.Black
        Me.lbCargaMasiva.Location = New System.Drawing.Point(3796, 514)
        Me.lbCargaMasiva.Name = "lbCargaMasiva"
        Me.lbCargaMasiva.Size = New System.Drawing.Size(745, 31)
        Me.lbCargaMasiva.TabIndex = 438
        Me.lbCargaMasiva.Text = "Descargar Layout de Existencia"
        Me.ToolTip1.SetToolTip(Me.lbCargaMasiva, "Verificar Existencias")
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.White
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(3796, 320)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(745, 20)
        Me.LabelX7.TabIndex = 427
        Me.LabelX7.Text = "Exportar Productos"
        '
        'lbProdExportados
        '
        Me.lbProdExportados.BackColor = System.Drawing.Color.White
        Me.lbProdExportados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbProdExportados.ForeColor = System.Drawing.Color.Black
        Me.lbProdExportados.Location = New System.Drawing.Point(4349, 31)
        Me.lbProdExportados.Name = "lbProdExportados"
        Me.lbProdExportados.Size = New System.Drawing.Size(192, 20)
        Me.lbProdExportados.TabIndex = 426
        Me.lbProdExportados.Text = "-"
        Me.lbProdExportados.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX9
        '
        Me.LabelX9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX9.BackColor = System.Drawing.Color.White
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.ForeColor = System.Drawing.Color.Black
        Me.LabelX9.Location = New System.Drawing.Point(3796, 345)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(745, 63)
        Me.LabelX9.TabIndex = 424
        Me.LabelX9.Text = "Exportar productos de la instancia actual con la que se esta trabajando en el Exc" & _
    "el"
        '
        'lbProdLeidos
        '
        Me.lbProdLeidos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbProdLeidos.BackColor = System.Drawing.Color.White
        Me.lbProdLeidos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbProdLeidos.ForeColor = System.Drawing.Color.Black
        Me.lbProdLeidos.Location = New System.Drawing.Point(4349, 6)
        Me.lbProdLeidos.Name = "lbProdLeidos"
        Me.lbProdLeidos.Size = New System.Drawing.Size(192, 20)
        Me.lbProdLeidos.TabIndex = 423
        Me.lbProdLeidos.Text = "-"
        Me.lbProdLeidos.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.White
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.ForeColor = System.Drawing.Color.Black
        Me.LabelX14.Location = New System.Drawing.Point(3796, 0)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(552, 31)
        Me.LabelX14.TabIndex = 417
        Me.LabelX14.Text = "Importar Existencias a la Instancia Seleccionada"
        '
        'btActualizarExcel
        '
        Me.btActualizarExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btActualizarExcel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btActualizarExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btActualizarExcel.Enabled = False
        Me.btActualizarExcel.Location = New System.Drawing.Point(3796, 31)
        Me.btActualizarExcel.Name = "btActualizarExcel"
        Me.btActualizarExcel.Size = New System.Drawing.Size(744, 32)
        Me.btActualizarExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btActualizarExcel.TabIndex = 416
        Me.btActualizarExcel.Visible = False
        Me.btActualizarExcel.Text = "Actualizar Instancias a Partir del Excel"
        '
        'cbInstancias
        '
        Me.cbInstancias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.cbInstancias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.cbInstancias.DisplayMember = "Text"
        Me.cbInstancias.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbInstancias.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbInstancias.ForeColor = System.Drawing.Color.Black
        Me.cbInstancias.FormattingEnabled = True
        Me.cbInstancias.ItemHeight = 15
        Me.cbInstancias.Location = New System.Drawing.Point(3505, 5)
        Me.cbInstancias.Name = "cbInstancias"
        Me.cbInstancias.Size = New System.Drawing.Size(1036, 21)
        Me.cbInstancias.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cbInstancias.TabIndex = 449
        '
        'lbProdProcesados
        '
        Me.lbProdProcesados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbProdProcesados.BackColor = System.Drawing.Color.White
        Me.lbProdProcesados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbProdProcesados.ForeColor = System.Drawing.Color.Black
        Me.lbProdProcesados.Location = New System.Drawing.Point(4349, 56)
        Me.lbProdProcesados.Name = "lbProdProcesados"
        Me.lbProdProcesados.Size = New System.Drawing.Size(192, 20)
        Me.lbProdProcesados.TabIndex = 445
        Me.lbProdProcesados.Text = "-"
        Me.lbProdProcesados.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.White
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(3159, 31)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(330, 20)
        Me.LabelX5.TabIndex = 440
        Me.LabelX5.Text = "Marca"
        '
        'btExportarExcel
        '
        Me.btExportarExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btExportarExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btExportarExcel.Location = New System.Drawing.Point(3796, 348)
        Me.btExportarExcel.Name = "btExportarExcel"
        Me.btExportarExcel.Size = New System.Drawing.Size(744, 32)
        Me.btExportarExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btExportarExcel.TabIndex = 422
        Me.btExportarExcel.Visible = False
        Me.btExportarExcel.Text = "Exportar Productos"
        '
        'txMarca
        '
        Me.txMarca.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txMarca.Border.Class = "TextBoxBorder"
        Me.txMarca.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txMarca.DisabledBackColor = System.Drawing.Color.White
        Me.txMarca.ForeColor = System.Drawing.Color.Black
        Me.txMarca.Location = New System.Drawing.Point(3505, 27)
        Me.txMarca.MaxLength = 15
        Me.txMarca.Name = "txMarca"
        Me.txMarca.Size = New System.Drawing.Size(643, 27)
        Me.txMarca.TabIndex = 419
        '
        'lbIncluyeImpuestosA
        '
        Me.lbIncluyeImpuestosA.BackColor = System.Drawing.Color.White
        Me.lbIncluyeImpuestosA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbIncluyeImpuestosA.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIncluyeImpuestosA.ForeColor = System.Drawing.Color.Black
        Me.lbIncluyeImpuestosA.Location = New System.Drawing.Point(1773, 6)
        Me.lbIncluyeImpuestosA.Name = "lbIncluyeImpuestosA"
        Me.lbIncluyeImpuestosA.Size = New System.Drawing.Size(582, 20)
        Me.lbIncluyeImpuestosA.TabIndex = 406
        Me.lbIncluyeImpuestosA.Text = "no Incluye Impuestos"
        '
        'lbIncluyeImpuestosB
        '
        Me.lbIncluyeImpuestosB.BackColor = System.Drawing.Color.White
        Me.lbIncluyeImpuestosB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbIncluyeImpuestosB.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIncluyeImpuestosB.ForeColor = System.Drawing.Color.Black
        Me.lbIncluyeImpuestosB.Location = New System.Drawing.Point(1773, 31)
        Me.lbIncluyeImpuestosB.Name = "lbIncluyeImpuestosB"
        Me.lbIncluyeImpuestosB.Size = New System.Drawing.Size(582, 20)
        Me.lbIncluyeImpuestosB.TabIndex = 407
        Me.lbIncluyeImpuestosB.Text = "Incluye Impuestos"
        '
        'LabelX1
        '
        Me.LabelX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX1.BackColor = System.Drawing.Color.White
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(3796, 224)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(745, 31)
        Me.LabelX1.TabIndex = 408
        Me.LabelX1.Text = "Incluir Registros con Precio"
        '
        'msPrecio1
        '
        Me.msPrecio1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msPrecio1.BackColor = System.Drawing.Color.Transparent
        Me.msPrecio1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msPrecio1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msPrecio1.CheckColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msPrecio1.Checked = True
        Me.msPrecio1.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.msPrecio1.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short))
        Me.msPrecio1.ForeColor = System.Drawing.Color.Black
        Me.msPrecio1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.msPrecio1.Location = New System.Drawing.Point(3796, 257)
        Me.msPrecio1.Name = "msPrecio1"
        Me.msPrecio1.Size = New System.Drawing.Size(745, 46)
        Me.msPrecio1.SwitchColor = System.Drawing.Color.White
        Me.msPrecio1.TabIndex = 485
        Me.msPrecio1.Text = " "
        '
        'msPrecio2
        '
        Me.msPrecio2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msPrecio2.BackColor = System.Drawing.Color.Transparent
        Me.msPrecio2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msPrecio2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msPrecio2.CheckColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msPrecio2.Checked = True
        Me.msPrecio2.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.msPrecio2.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short))
        Me.msPrecio2.ForeColor = System.Drawing.Color.Black
        Me.msPrecio2.HoverColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.msPrecio2.Location = New System.Drawing.Point(3796, 290)
        Me.msPrecio2.Name = "msPrecio2"
        Me.msPrecio2.Size = New System.Drawing.Size(745, 46)
        Me.msPrecio2.SwitchColor = System.Drawing.Color.White
        Me.msPrecio2.TabIndex = 489
        Me.msPrecio2.Text = " "
        '
        'LabelX2
        '
        Me.LabelX2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX2.BackColor = System.Drawing.Color.White
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(3796, 257)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(745, 31)
        Me.LabelX2.TabIndex = 486
        Me.LabelX2.Text = "Precio 1"
        '
        'msPrecio3
        '
        Me.msPrecio3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msPrecio3.BackColor = System.Drawing.Color.Transparent
        Me.msPrecio3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msPrecio3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msPrecio3.CheckColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msPrecio3.Checked = True
        Me.msPrecio3.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.msPrecio3.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short))
        Me.msPrecio3.ForeColor = System.Drawing.Color.Black
        Me.msPrecio3.HoverColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.msPrecio3.Location = New System.Drawing.Point(3796, 322)
        Me.msPrecio3.Name = "msPrecio3"
        Me.msPrecio3.Size = New System.Drawing.Size(745, 46)
        Me.msPrecio3.SwitchColor = System.Drawing.Color.White
        Me.msPrecio3.TabIndex = 488
        Me.msPrecio3.Text = " "
        '
        'LabelX3
        '
        Me.LabelX3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX3.BackColor = System.Drawing.Color.White
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(3796, 289)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(745, 31)
        Me.LabelX3.TabIndex = 487
        Me.LabelX3.Text = "Precio 2"
        '
        'pbItemsLeidos
        '
        Me.pbItemsLeidos.Image = Global.MeldeVik.My.Resources.advertencia
        Me.pbItemsLeidos.Location = New System.Drawing.Point(4418, 5)
        Me.pbItemsLeidos.Name = "pbItemsLeidos"
        Me.pbItemsLeidos.Size = New System.Drawing.Size(20, 20)
        Me.pbItemsLeidos.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbItemsLeidos.TabIndex = 874
        Me.pbItemsLeidos.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbItemsLeidos, "Items no configurados correctamente y por lo tanto descartados.")
        Me.pbItemsLeidos.Visible = False
        '
        'pbItemsPorcesados
        '
        Me.pbItemsPorcesados.Image = Global.MeldeVik.My.Resources.advertencia
        Me.pbItemsPorcesados.Location = New System.Drawing.Point(4418, 55)
        Me.pbItemsPorcesados.Name = "pbItemsPorcesados"
        Me.pbItemsPorcesados.Size = New System.Drawing.Size(20, 20)
        Me.pbItemsPorcesados.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbItemsPorcesados.TabIndex = 875
        Me.pbItemsPorcesados.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbItemsPorcesados, "Productos con cambios negativos o erroneos (Revisar bitacora o ultimo reporte que" & _
                " se genero).")
        Me.pbItemsPorcesados.Visible = False
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.White
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(2410, 1657)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(363, 31)
        Me.LabelX6.TabIndex = 543
        Me.LabelX6.Text = "Código de Proveedor: "
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.White
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.ForeColor = System.Drawing.Color.Black
        Me.LabelX10.Location = New System.Drawing.Point(3273, 1696)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(252, 31)
        Me.LabelX10.TabIndex = 541
        Me.LabelX10.Text = "Código de Ubicación:"
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.White
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.ForeColor = System.Drawing.Color.Black
        Me.LabelX11.Location = New System.Drawing.Point(3089, 1735)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(436, 31)
        Me.LabelX11.TabIndex = 540
        Me.LabelX11.Text = "Número de Documeto:  "
        '
        'txCodProv
        '
        Me.txCodProv.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txCodProv.Border.Class = "TextBoxBorder"
        Me.txCodProv.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txCodProv.DisabledBackColor = System.Drawing.Color.White
        Me.txCodProv.ForeColor = System.Drawing.Color.Black
        Me.txCodProv.Location = New System.Drawing.Point(1783, 1663)
        Me.txCodProv.MaxLength = 15
        Me.txCodProv.Name = "txCodProv"
        Me.txCodProv.Size = New System.Drawing.Size(575, 27)
        Me.txCodProv.TabIndex = 537
        '
        'txCodUbic
        '
        Me.txCodUbic.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txCodUbic.Border.Class = "TextBoxBorder"
        Me.txCodUbic.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txCodUbic.DisabledBackColor = System.Drawing.Color.White
        Me.txCodUbic.ForeColor = System.Drawing.Color.Black
        Me.txCodUbic.Location = New System.Drawing.Point(3505, 1702)
        Me.txCodUbic.MaxLength = 3
        Me.txCodUbic.Name = "txCodUbic"
        Me.txCodUbic.Size = New System.Drawing.Size(524, 27)
        Me.txCodUbic.TabIndex = 536
        '
        'txNumeroD
        '
        Me.txNumeroD.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txNumeroD.Border.Class = "TextBoxBorder"
        Me.txNumeroD.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txNumeroD.DisabledBackColor = System.Drawing.Color.White
        Me.txNumeroD.ForeColor = System.Drawing.Color.Black
        Me.txNumeroD.Location = New System.Drawing.Point(3505, 1741)
        Me.txNumeroD.MaxLength = 15
        Me.txNumeroD.Name = "txNumeroD"
        Me.txNumeroD.Size = New System.Drawing.Size(524, 27)
        Me.txNumeroD.TabIndex = 535
        '
        'lbProvDescrip
        '
        Me.lbProvDescrip.BackColor = System.Drawing.Color.White
        Me.lbProvDescrip.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbProvDescrip.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProvDescrip.ForeColor = System.Drawing.Color.Black
        Me.lbProvDescrip.Location = New System.Drawing.Point(1783, 1690)
        Me.lbProvDescrip.Name = "lbProvDescrip"
        Me.lbProvDescrip.Size = New System.Drawing.Size(566, 31)
        Me.lbProvDescrip.TabIndex = 538
        Me.lbProvDescrip.Text = "Factor %"
        '
        'lbUbicDescrip
        '
        Me.lbUbicDescrip.BackColor = System.Drawing.Color.White
        Me.lbUbicDescrip.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbUbicDescrip.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUbicDescrip.ForeColor = System.Drawing.Color.Black
        Me.lbUbicDescrip.Location = New System.Drawing.Point(3504, 1730)
        Me.lbUbicDescrip.Name = "lbUbicDescrip"
        Me.lbUbicDescrip.Size = New System.Drawing.Size(1038, 31)
        Me.lbUbicDescrip.TabIndex = 539
        Me.lbUbicDescrip.Text = "Factor %"
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.White
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.ForeColor = System.Drawing.Color.Black
        Me.LabelX12.Location = New System.Drawing.Point(3347, 1661)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(378, 31)
        Me.LabelX12.TabIndex = 542
        Me.LabelX12.Text = "Número #:"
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
        Me.diFactor.Enabled = False
        Me.diFactor.ForeColor = System.Drawing.Color.Black
        Me.diFactor.Increment = 0.1R
        Me.diFactor.Location = New System.Drawing.Point(3162, 27)
        Me.diFactor.MinValue = 0R
        Me.diFactor.Name = "diFactor"
        Me.diFactor.Size = New System.Drawing.Size(201, 27)
        Me.diFactor.TabIndex = 661
        '
        'btProv
        '
        Me.btProv.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btProv.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btProv.Location = New System.Drawing.Point(2281, 1665)
        Me.btProv.Name = "btProv"
        Me.btProv.Size = New System.Drawing.Size(113, 23)
        Me.btProv.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btProv.TabIndex = 536
        Me.btProv.Text = "Asignar Proveedor"
        '
        'FileDialog
        '
        Me.FileDialog.FileName = "OpenFileDialog1"
        '
        'LabelX13
        '
        Me.LabelX13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX13.BackColor = System.Drawing.Color.White
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.ForeColor = System.Drawing.Color.Black
        Me.LabelX13.Location = New System.Drawing.Point(3796, 480)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(745, 31)
        Me.LabelX13.TabIndex = 665
        Me.LabelX13.Text = "Existencias"
        '
        'msVerificarCostos
        '
        Me.msVerificarCostos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msVerificarCostos.BackColor = System.Drawing.Color.Transparent
        Me.msVerificarCostos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msVerificarCostos.BorderColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msVerificarCostos.CheckColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msVerificarCostos.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.msVerificarCostos.Enabled = False
        Me.msVerificarCostos.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short))
        Me.msVerificarCostos.ForeColor = System.Drawing.Color.Black
        Me.msVerificarCostos.HoverColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.msVerificarCostos.Location = New System.Drawing.Point(3796, 513)
        Me.msVerificarCostos.Name = "msVerificarCostos"
        Me.msVerificarCostos.Size = New System.Drawing.Size(745, 46)
        Me.msVerificarCostos.SwitchColor = System.Drawing.Color.White
        Me.msVerificarCostos.TabIndex = 666
        Me.msVerificarCostos.Text = " "
        '
        'cbTransaccion
        '
        Me.cbTransaccion.DisplayMember = "Text"
        Me.cbTransaccion.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbTransaccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTransaccion.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTransaccion.ForeColor = System.Drawing.Color.Black
        Me.cbTransaccion.FormattingEnabled = True
        Me.cbTransaccion.ItemHeight = 15
        Me.cbTransaccion.Location = New System.Drawing.Point(1964, 1762)
        Me.cbTransaccion.Name = "cbTransaccion"
        Me.cbTransaccion.Size = New System.Drawing.Size(1577, 21)
        Me.cbTransaccion.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cbTransaccion.TabIndex = 667
        '
        'LabelX40
        '
        Me.LabelX40.BackColor = System.Drawing.Color.White
        Me.LabelX40.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX40.ForeColor = System.Drawing.Color.Black
        Me.LabelX40.Location = New System.Drawing.Point(1836, 1789)
        Me.LabelX40.Name = "LabelX40"
        Me.LabelX40.Size = New System.Drawing.Size(509, 42)
        Me.LabelX40.TabIndex = 668
        Me.LabelX40.Text = "Transacción Actual: "
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.White
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.ForeColor = System.Drawing.Color.Black
        Me.LabelX17.Location = New System.Drawing.Point(4564, 0)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(93, 31)
        Me.LabelX17.TabIndex = 913
        Me.LabelX17.Text = "Info de Ultima Compra"
        Me.ToolTip1.SetToolTip(Me.LabelX17, "Esta opción aplica los costos ""Oficiales"" configurados en la fracción en la inst" & _
                "ancia seleccionada para cada producto.")
        '
        'msInfoUltimaCompra
        '
        Me.msInfoUltimaCompra.BackColor = System.Drawing.Color.Transparent
        Me.msInfoUltimaCompra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.msInfoUltimaCompra.BorderColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msInfoUltimaCompra.CheckColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.msInfoUltimaCompra.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.msInfoUltimaCompra.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short))
        Me.msInfoUltimaCompra.ForeColor = System.Drawing.Color.Black
        Me.msInfoUltimaCompra.HoverColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.msInfoUltimaCompra.Location = New System.Drawing.Point(4668, 0)
        Me.msInfoUltimaCompra.Name = "msInfoUltimaCompra"
        Me.msInfoUltimaCompra.Size = New System.Drawing.Size(45, 31)
        Me.msInfoUltimaCompra.SwitchColor = System.Drawing.Color.White
        Me.msInfoUltimaCompra.TabIndex = 914
        Me.msInfoUltimaCompra.Text = " "
        Me.ToolTip1.SetToolTip(Me.msInfoUltimaCompra, "Esta opción aplica los costos ""Oficiales"" configurados en la fracción en la inst" & _
                "ancia seleccionada para cada producto.")
        '
        'FrmCargaMasiva
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(4544, 2125)
        Me.Controls.Add(Me.msInfoUltimaCompra)
        Me.Controls.Add(Me.LabelX17)
        Me.Controls.Add(Me.cbTransaccion)
        Me.Controls.Add(Me.LabelX40)
        Me.Controls.Add(Me.msVerificarCostos)
        Me.Controls.Add(Me.LabelX13)
        Me.Controls.Add(Me.btProv)
        Me.Controls.Add(Me.LabelX12)
        Me.Controls.Add(Me.diFactor)
        Me.Controls.Add(Me.lbUbicDescrip)
        Me.Controls.Add(Me.lbProvDescrip)
        Me.Controls.Add(Me.txNumeroD)
        Me.Controls.Add(Me.txCodUbic)
        Me.Controls.Add(Me.txCodProv)
        Me.Controls.Add(Me.LabelX11)
        Me.Controls.Add(Me.LabelX10)
        Me.Controls.Add(Me.LabelX6)
        Me.Controls.Add(Me.pbItemsPorcesados)
        Me.Controls.Add(Me.pbItemsLeidos)
        Me.Controls.Add(Me.msPrecio3)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.msPrecio2)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.msPrecio1)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.lbIncluyeImpuestosB)
        Me.Controls.Add(Me.lbIncluyeImpuestosA)
        Me.Controls.Add(Me.msActualizarCostos)
        Me.Controls.Add(Me.LabelX45)
        Me.Controls.Add(Me.LabelX43)
        Me.Controls.Add(Me.msSinInformacionDiv)
        Me.Controls.Add(Me.lbFactor)
        Me.Controls.Add(Me.LabelX38)
        Me.Controls.Add(Me.LabelX36)
        Me.Controls.Add(Me.txRefere)
        Me.Controls.Add(Me.LabelX30)
        Me.Controls.Add(Me.iiNoCompradosUltimosMeses)
        Me.Controls.Add(Me.iiCompradosUltimosMeses)
        Me.Controls.Add(Me.iiVendidosUltimosMeses)
        Me.Controls.Add(Me.iiMesesSinMovimientos)
        Me.Controls.Add(Me.LabelX25)
        Me.Controls.Add(Me.LabelX26)
        Me.Controls.Add(Me.LabelX24)
        Me.Controls.Add(Me.LabelX4)
        Me.Controls.Add(Me.lblMsgTAX)
        Me.Controls.Add(Me.LabelX20)
        Me.Controls.Add(Me.msExistencia)
        Me.Controls.Add(Me.LabelX19)
        Me.Controls.Add(Me.msActualizarPrecios)
        Me.Controls.Add(Me.LabelX16)
        Me.Controls.Add(Me.LabelX8)
        Me.Controls.Add(Me.lbCargaMasiva)
        Me.Controls.Add(Me.LabelX7)
        Me.Controls.Add(Me.lbProdExportados)
        Me.Controls.Add(Me.LabelX9)
        Me.Controls.Add(Me.lbProdLeidos)
        Me.Controls.Add(Me.LabelX14)
        Me.Controls.Add(Me.btActualizarExcel)
        Me.Controls.Add(Me.cbInstancias)
        Me.Controls.Add(Me.lbProdProcesados)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.btExportarExcel)
        Me.Controls.Add(Me.txMarca)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font(My.Resources.Tipografia, CType(11, Short), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "FrmCargaMasiva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DOCUMENTOS"
        CType(Me.iiNoCompradosUltimosMeses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiCompradosUltimosMeses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiVendidosUltimosMeses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiMesesSinMovimientos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbItemsLeidos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbItemsPorcesados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.diFactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
