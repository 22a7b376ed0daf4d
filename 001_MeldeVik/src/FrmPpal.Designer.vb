<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPpal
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
        Me.components = New System.ComponentModel.Container()
        Me.clientReportButton = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.SideNavItem4 = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Status = New DevComponents.DotNetBar.Metro.MetroStatusBar()
        Me.lbStatus = New DevComponents.DotNetBar.LabelItem()
        Me.LbProg = New DevComponents.DotNetBar.LabelItem()
        Me.CircProgress = New DevComponents.DotNetBar.CircularProgressItem()
        Me.lbEmpre = New DevComponents.DotNetBar.LabelX()
        Me.MetroTab = New MetroSuite.MetroTabControl()
        Me.TabMaestroItems = New System.Windows.Forms.TabPage()
        Me.TabActualizacionFactor = New System.Windows.Forms.TabPage()
        Me.TabActualizacionMasiva = New System.Windows.Forms.TabPage()
        Me.TabActFactorTran = New System.Windows.Forms.TabPage()
        Me.TabRestaurarPrecios = New System.Windows.Forms.TabPage()
        Me.TabHistoricoFactor = New System.Windows.Forms.TabPage()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Dim StyleManager1 As DevComponents.DotNetBar.StyleManager = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.MetroTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'StyleManager1
        '
        StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Metro
        StyleManager1.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(91, Byte), Integer)))
        '
        'clientReportButton
        '
        Me.clientReportButton.Name = "clientReportButton"
        Me.clientReportButton.Text = "Ok"
        Me.clientReportButton.Tooltip = "Invoice Report"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "Ok"
        Me.ButtonItem1.Tooltip = "Invoice Report"
        '
        'SideNavItem4
        '
        Me.SideNavItem4.Checked = False
        Me.SideNavItem4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.SideNavItem4.Name = "SideNavItem4"
        Me.SideNavItem4.Symbol = ""
        Me.SideNavItem4.Text = "Ok"
        '
        'Status
        '
        Me.Status.BackColor = System.Drawing.Color.White
        Me.Status.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular
        Me.Status.ContainerControlProcessDialogKey = False
        Me.Status.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Status.DragDropSupport = False
        Me.Status.Font = New System.Drawing.Font("Segoe UI Light", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.ForeColor = System.Drawing.Color.Black
        Me.Status.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbStatus, Me.LbProg, Me.CircProgress})
        Me.Status.Location = New System.Drawing.Point(0, 502)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(966, 46)
        Me.Status.TabIndex = 3
        Me.Status.Text = "MetroStatusBar1"
        '
        'lbStatus
        '
        Me.lbStatus.Name = "lbStatus"
        '
        'LbProg
        '
        Me.LbProg.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.LbProg.Name = "LbProg"
        Me.LbProg.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'CircProgress
        '
        Me.CircProgress.Diameter = 26
        Me.CircProgress.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.CircProgress.Name = "CircProgress"
        Me.CircProgress.ProgressColor = System.Drawing.Color.MintCream
        '
        'lbEmpre
        '
        Me.lbEmpre.BackColor = System.Drawing.Color.Transparent
        Me.lbEmpre.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular
        Me.lbEmpre.Font = New System.Drawing.Font("Segoe UI Light", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmpre.ForeColor = System.Drawing.Color.Black
        Me.lbEmpre.Location = New System.Drawing.Point(3, 72)
        Me.lbEmpre.Name = "lbEmpre"
        Me.lbEmpre.Size = New System.Drawing.Size(643, 28)
        Me.lbEmpre.TabIndex = 5
        Me.lbEmpre.Text = "Empresa"
        '
        'MetroTab
        '
        Me.MetroTab.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.MetroTab.AnimationSpeed = 170
        Me.MetroTab.Appearance = System.Windows.Forms.Appearance.Normal
        Me.MetroTab.AutoStyle = True
        Me.MetroTab.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MetroTab.BorderColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.MetroTab.Controls.Add(Me.TabMaestroItems)
        Me.MetroTab.Controls.Add(Me.TabActualizacionFactor)
        Me.MetroTab.Controls.Add(Me.TabActualizacionMasiva)
        Me.MetroTab.Controls.Add(Me.TabActFactorTran)
        Me.MetroTab.Controls.Add(Me.TabRestaurarPrecios)
        Me.MetroTab.Controls.Add(Me.TabHistoricoFactor)
        Me.MetroTab.Font = New System.Drawing.Font("Segoe UI Light", 11.25!)
        Me.MetroTab.ForeColor = System.Drawing.Color.Black
        Me.MetroTab.HeaderForeColor = System.Drawing.Color.White
        Me.MetroTab.HeaderItemColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.MetroTab.HotTrack = True
        Me.MetroTab.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.MetroTab.HoverColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.MetroTab.ItemColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.MetroTab.ItemForeColor = System.Drawing.Color.White
        Me.MetroTab.ItemSize = New System.Drawing.Size(196, 25)
        Me.MetroTab.Location = New System.Drawing.Point(9, 102)
        Me.MetroTab.Multiline = True
        Me.MetroTab.Name = "MetroTab"
        Me.MetroTab.SelectedBorderColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.MetroTab.SelectedForeColor = System.Drawing.Color.White
        Me.MetroTab.SelectedIndex = 0
        Me.MetroTab.SelectedItemColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroTab.SelectedItemLineColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.MetroTab.Size = New System.Drawing.Size(931, 397)
        Me.MetroTab.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.MetroTab.TabContainerColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.MetroTab.TabIndex = 6
        '
        'TabMaestroItems
        '
        Me.TabMaestroItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.TabMaestroItems.ForeColor = System.Drawing.Color.Black
        Me.TabMaestroItems.Location = New System.Drawing.Point(4, 29)
        Me.TabMaestroItems.Name = "TabMaestroItems"
        Me.TabMaestroItems.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMaestroItems.Size = New System.Drawing.Size(923, 364)
        Me.TabMaestroItems.TabIndex = 0
        Me.TabMaestroItems.Text = "Maestro de Items"
        '
        'TabActualizacionFactor
        '
        Me.TabActualizacionFactor.BackColor = System.Drawing.Color.White
        Me.TabActualizacionFactor.ForeColor = System.Drawing.Color.Black
        Me.TabActualizacionFactor.Location = New System.Drawing.Point(4, 29)
        Me.TabActualizacionFactor.Name = "TabActualizacionFactor"
        Me.TabActualizacionFactor.Padding = New System.Windows.Forms.Padding(3)
        Me.TabActualizacionFactor.Size = New System.Drawing.Size(923, 364)
        Me.TabActualizacionFactor.TabIndex = 1
        Me.TabActualizacionFactor.Text = "Factor Precio"
        '
        'TabActualizacionMasiva
        '
        Me.TabActualizacionMasiva.AllowDrop = True
        Me.TabActualizacionMasiva.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.TabActualizacionMasiva.ForeColor = System.Drawing.Color.Black
        Me.TabActualizacionMasiva.Location = New System.Drawing.Point(4, 29)
        Me.TabActualizacionMasiva.Name = "TabActualizacionMasiva"
        Me.TabActualizacionMasiva.Padding = New System.Windows.Forms.Padding(3)
        Me.TabActualizacionMasiva.Size = New System.Drawing.Size(923, 364)
        Me.TabActualizacionMasiva.TabIndex = 2
        Me.TabActualizacionMasiva.Text = "ActualizaciónMasiva"
        '
        'TabActFactorTran
        '
        Me.TabActFactorTran.Location = New System.Drawing.Point(4, 29)
        Me.TabActFactorTran.Name = "TabActFactorTran"
        Me.TabActFactorTran.Padding = New System.Windows.Forms.Padding(3)
        Me.TabActFactorTran.Size = New System.Drawing.Size(923, 364)
        Me.TabActFactorTran.TabIndex = 3
        Me.TabActFactorTran.Text = "Nuevos Precios Transeptados"
        Me.TabActFactorTran.UseVisualStyleBackColor = True
        '
        'TabRestaurarPrecios
        '
        Me.TabRestaurarPrecios.Location = New System.Drawing.Point(4, 29)
        Me.TabRestaurarPrecios.Name = "TabRestaurarPrecios"
        Me.TabRestaurarPrecios.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRestaurarPrecios.Size = New System.Drawing.Size(923, 364)
        Me.TabRestaurarPrecios.TabIndex = 4
        Me.TabRestaurarPrecios.Text = "Restaurar Precios"
        Me.TabRestaurarPrecios.UseVisualStyleBackColor = True
        '
        'TabHistoricoFactor
        '
        Me.TabHistoricoFactor.Location = New System.Drawing.Point(4, 29)
        Me.TabHistoricoFactor.Name = "TabHistoricoFactor"
        Me.TabHistoricoFactor.Size = New System.Drawing.Size(923, 364)
        Me.TabHistoricoFactor.TabIndex = 5
        Me.TabHistoricoFactor.Text = "Historico de Factores"
        Me.TabHistoricoFactor.UseVisualStyleBackColor = True
        '
        'FrmPpal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(966, 548)
        Me.Controls.Add(Me.MetroTab)
        Me.Controls.Add(Me.lbEmpre)
        Me.Controls.Add(Me.Status)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI Light", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmPpal"
        Me.SettingsButtonText = "Ok"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ObnoLiaActualizaciónPrecio "
        Me.MetroTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents clientReportButton As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Private WithEvents SideNavItem4 As DevComponents.DotNetBar.Controls.SideNavItem
    Friend WithEvents Status As DevComponents.DotNetBar.Metro.MetroStatusBar
    Friend WithEvents lbStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LbProg As DevComponents.DotNetBar.LabelItem
    Private WithEvents lbEmpre As DevComponents.DotNetBar.LabelX
    Friend WithEvents MetroTab As MetroSuite.MetroTabControl
    Friend WithEvents TabMaestroItems As System.Windows.Forms.TabPage
    Friend WithEvents TabActualizacionMasiva As System.Windows.Forms.TabPage
    Friend WithEvents TabActualizacionFactor As System.Windows.Forms.TabPage
    Friend WithEvents TabRestaurarPrecios As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TabHistoricoFactor As System.Windows.Forms.TabPage
    Public WithEvents CircProgress As DevComponents.DotNetBar.CircularProgressItem
    Friend WithEvents TabActFactorTran As System.Windows.Forms.TabPage

End Class
