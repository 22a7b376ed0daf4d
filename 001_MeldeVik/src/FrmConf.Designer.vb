<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConf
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
        Me.clientReportButton = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.SideNav1 = New DevComponents.DotNetBar.Controls.SideNav()
        Me.SideNavPanelConfiguracion = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.SideNavPanelUsuarios = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.SideNavPanelReportes = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.Separator2 = New DevComponents.DotNetBar.Separator()
        Me.SideNavUsuarios = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.SideNavConfiguracion = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.SideNavReportes = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.SideNavActualizar = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.SideNavPanelActualizar = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.SideNav1.SuspendLayout()
        Me.SuspendLayout()
        '
        'clientReportButton
        '
        Me.clientReportButton.Name = "clientReportButton"
        Me.clientReportButton.Text = "Client Report"
        Me.clientReportButton.Tooltip = "Client Report"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "Client Report"
        Me.ButtonItem1.Tooltip = "Client Report"
        '
        'SideNav1
        '
        Me.SideNav1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SideNav1.Controls.Add(Me.SideNavPanelUsuarios)
        Me.SideNav1.Controls.Add(Me.SideNavPanelActualizar)
        Me.SideNav1.Controls.Add(Me.SideNavPanelReportes)
        Me.SideNav1.Controls.Add(Me.SideNavPanelConfiguracion)
        Me.SideNav1.EnableClose = True
        Me.SideNav1.EnableMaximize = True
        Me.SideNav1.EnableSplitter = True
        Me.SideNav1.IsMenuExpanded = True
        Me.SideNav1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Separator2, Me.SideNavUsuarios, Me.SideNavConfiguracion, Me.SideNavReportes, Me.SideNavActualizar})
        Me.SideNav1.Location = New System.Drawing.Point(90, 496)
        Me.SideNav1.Name = "SideNav1"
        Me.SideNav1.Padding = New System.Windows.Forms.Padding(3)
        Me.SideNav1.Size = New System.Drawing.Size(901, 506)
        Me.SideNav1.TabIndex = 1
        Me.SideNav1.Text = "SideNav1"
        '
        'SideNavPanelConfiguracion
        '
        Me.SideNavPanelConfiguracion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanelConfiguracion.Location = New System.Drawing.Point(0, 0)
        Me.SideNavPanelConfiguracion.Name = "SideNavPanelConfiguracion"
        Me.SideNavPanelConfiguracion.Size = New System.Drawing.Size(899, 504)
        Me.SideNavPanelConfiguracion.TabIndex = 0
        Me.SideNavPanelConfiguracion.Visible = False
        '
        'SideNavPanelUsuarios
        '
        Me.SideNavPanelUsuarios.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SideNavPanelUsuarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanelUsuarios.ForeColor = System.Drawing.Color.Black
        Me.SideNavPanelUsuarios.Location = New System.Drawing.Point(0, 0)
        Me.SideNavPanelUsuarios.Name = "SideNavPanelUsuarios"
        Me.SideNavPanelUsuarios.Size = New System.Drawing.Size(899, 504)
        Me.SideNavPanelUsuarios.TabIndex = 2
        '
        'SideNavPanelReportes
        '
        Me.SideNavPanelReportes.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SideNavPanelReportes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanelReportes.ForeColor = System.Drawing.Color.Black
        Me.SideNavPanelReportes.Location = New System.Drawing.Point(0, 0)
        Me.SideNavPanelReportes.Name = "SideNavPanelReportes"
        Me.SideNavPanelReportes.Size = New System.Drawing.Size(899, 504)
        Me.SideNavPanelReportes.TabIndex = 3
        Me.SideNavPanelReportes.Visible = False
        '
        'Separator2
        '
        Me.Separator2.FixedSize = New System.Drawing.Size(22, 2)
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Padding.Bottom = 1
        Me.Separator2.Padding.Left = 4
        Me.Separator2.Padding.Right = 4
        Me.Separator2.Padding.Top = 1
        Me.Separator2.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Horizontal
        '
        'SideNavUsuarios
        '
        Me.SideNavUsuarios.Checked = True
        Me.SideNavUsuarios.Name = "SideNavUsuarios"
        Me.SideNavUsuarios.Panel = Me.SideNavPanelUsuarios
        Me.SideNavUsuarios.Symbol = ""
        Me.SideNavUsuarios.Text = "Usuarios"
        '
        'SideNavConfiguracion
        '
        Me.SideNavConfiguracion.Name = "SideNavConfiguracion"
        Me.SideNavConfiguracion.Panel = Me.SideNavPanelConfiguracion
        Me.SideNavConfiguracion.Symbol = ""
        Me.SideNavConfiguracion.Text = "Configuracion"
        '
        'SideNavReportes
        '
        Me.SideNavReportes.Name = "SideNavReportes"
        Me.SideNavReportes.Panel = Me.SideNavPanelReportes
        Me.SideNavReportes.Symbol = ""
        Me.SideNavReportes.Text = "Reportes"
        '
        'SideNavActualizar
        '
        Me.SideNavActualizar.Name = "SideNavActualizar"
        Me.SideNavActualizar.Panel = Me.SideNavPanelActualizar
        Me.SideNavActualizar.Symbol = ""
        Me.SideNavActualizar.Text = "Actualizar App"
        '
        'SideNavPanelActualizar
        '
        Me.SideNavPanelActualizar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanelActualizar.Location = New System.Drawing.Point(0, 0)
        Me.SideNavPanelActualizar.Name = "SideNavPanelActualizar"
        Me.SideNavPanelActualizar.Size = New System.Drawing.Size(899, 504)
        Me.SideNavPanelActualizar.TabIndex = 4
        Me.SideNavPanelActualizar.Visible = False
        '
        'FrmConf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 1498)
        Me.Controls.Add(Me.SideNav1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "FrmConf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmConf"
        Me.SideNav1.ResumeLayout(False)
        Me.SideNav1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents clientReportButton As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SideNav1 As DevComponents.DotNetBar.Controls.SideNav
    Friend WithEvents SideNavPanelUsuarios As DevComponents.DotNetBar.Controls.SideNavPanel
    Friend WithEvents SideNavPanelReportes As DevComponents.DotNetBar.Controls.SideNavPanel
    Friend WithEvents Separator2 As DevComponents.DotNetBar.Separator
    Private WithEvents SideNavUsuarios As DevComponents.DotNetBar.Controls.SideNavItem
    Private WithEvents SideNavReportes As DevComponents.DotNetBar.Controls.SideNavItem
    Friend WithEvents SideNavPanelConfiguracion As DevComponents.DotNetBar.Controls.SideNavPanel
    Private WithEvents SideNavConfiguracion As DevComponents.DotNetBar.Controls.SideNavItem
    Friend WithEvents SideNavPanelActualizar As DevComponents.DotNetBar.Controls.SideNavPanel
    Friend WithEvents SideNavActualizar As DevComponents.DotNetBar.Controls.SideNavItem
End Class
