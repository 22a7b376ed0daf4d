<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHistoricoFactor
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
    Me.btActualizarExcel = New DevComponents.DotNetBar.ButtonX()
    Me.lbArchivoExcel = New DevComponents.DotNetBar.LabelX()
    Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
    Me.dgvHistoricoFactor = New System.Windows.Forms.DataGridView()
    Me.dtPeriodo = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
    Me.btCrearExcel = New DevComponents.DotNetBar.ButtonX()
    Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
    Me.OFD = New System.Windows.Forms.OpenFileDialog()
    CType(Me.dgvHistoricoFactor, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dtPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'btActualizarExcel
    '
    Me.btActualizarExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btActualizarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btActualizarExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.btActualizarExcel.Enabled = False
    Me.btActualizarExcel.Location = New System.Drawing.Point(623, 445)
    Me.btActualizarExcel.Name = "btActualizarExcel"
    Me.btActualizarExcel.Size = New System.Drawing.Size(125, 23)
    Me.btActualizarExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.btActualizarExcel.TabIndex = 0
    Me.btActualizarExcel.Text = ""
    Me.btActualizarExcel.Visible = False
    '
    'lbArchivoExcel
    '
    Me.lbArchivoExcel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lbArchivoExcel.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.lbArchivoExcel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.lbArchivoExcel.ForeColor = System.Drawing.Color.Black
    Me.lbArchivoExcel.Location = New System.Drawing.Point(12, 445)
    Me.lbArchivoExcel.Name = "lbArchivoExcel"
    Me.lbArchivoExcel.Size = New System.Drawing.Size(603, 23)
    Me.lbArchivoExcel.TabIndex = 1
    Me.lbArchivoExcel.Text = ""
    '
    'LabelX22
    '
    Me.LabelX22.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX22.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelX22.ForeColor = System.Drawing.Color.Black
    Me.LabelX22.Location = New System.Drawing.Point(12, 12)
    Me.LabelX22.Name = "LabelX22"
    Me.LabelX22.Size = New System.Drawing.Size(120, 23)
    Me.LabelX22.TabIndex = 2
    Me.LabelX22.Text = ""
    '
    'dgvHistoricoFactor
    '
    Me.dgvHistoricoFactor.AllowUserToAddRows = False
    Me.dgvHistoricoFactor.AllowUserToDeleteRows = False
    Me.dgvHistoricoFactor.AllowUserToOrderColumns = True
    Me.dgvHistoricoFactor.AllowUserToResizeColumns = False
    Me.dgvHistoricoFactor.AllowUserToResizeRows = False
    Me.dgvHistoricoFactor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dgvHistoricoFactor.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
    Me.dgvHistoricoFactor.BackgroundColor = System.Drawing.Color.White
    Me.dgvHistoricoFactor.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    Me.dgvHistoricoFactor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvHistoricoFactor.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.dgvHistoricoFactor.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
    Me.dgvHistoricoFactor.Location = New System.Drawing.Point(12, 70)
    Me.dgvHistoricoFactor.MultiSelect = False
    Me.dgvHistoricoFactor.Name = "dgvHistoricoFactor"
    Me.dgvHistoricoFactor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.dgvHistoricoFactor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvHistoricoFactor.Size = New System.Drawing.Size(736, 366)
    Me.dgvHistoricoFactor.TabIndex = 3
    '
    'dtPeriodo
    '
    Me.dtPeriodo.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.dtPeriodo.BackgroundStyle.Class = ""
    Me.dtPeriodo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtPeriodo.ButtonClear.Enabled = False
    Me.dtPeriodo.ButtonClear.Text = ""
    Me.dtPeriodo.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
    Me.dtPeriodo.ButtonDropDown.Visible = True
    Me.dtPeriodo.CustomFormat = ""
    Me.dtPeriodo.ForeColor = System.Drawing.Color.Black
    Me.dtPeriodo.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
    Me.dtPeriodo.IsPopupCalendarOpen = False
    Me.dtPeriodo.Location = New System.Drawing.Point(138, 12)
    Me.dtPeriodo.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
    Me.dtPeriodo.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
    '
    '
    '
    Me.dtPeriodo.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtPeriodo.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
    Me.dtPeriodo.MonthCalendar.ClearButtonVisible = True
    '
    '
    '
    Me.dtPeriodo.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
    Me.dtPeriodo.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
    Me.dtPeriodo.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
    Me.dtPeriodo.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.dtPeriodo.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
    Me.dtPeriodo.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
    Me.dtPeriodo.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtPeriodo.MonthCalendar.DisplayMonth = New Date(2022, 7, 1, 0, 0, 0, 0)
    Me.dtPeriodo.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
    '
    '
    '
    Me.dtPeriodo.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.dtPeriodo.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
    Me.dtPeriodo.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.dtPeriodo.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtPeriodo.MonthCalendar.TodayButtonVisible = True
    Me.dtPeriodo.Name = "dtPeriodo"
    Me.dtPeriodo.Size = New System.Drawing.Size(100, 23)
    Me.dtPeriodo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.dtPeriodo.TabIndex = 4
    Me.dtPeriodo.Value = New Date(2022, 7, 27, 0, 0, 0, 0)
    '
    'btCrearExcel
    '
    Me.btCrearExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btCrearExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.btCrearExcel.Location = New System.Drawing.Point(250, 12)
    Me.btCrearExcel.Name = "btCrearExcel"
    Me.btCrearExcel.Size = New System.Drawing.Size(125, 23)
    Me.btCrearExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.btCrearExcel.TabIndex = 5
    Me.btCrearExcel.Text = ""
    Me.btCrearExcel.Visible = False
    '
    'LabelX1
    '
    Me.LabelX1.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX1.ForeColor = System.Drawing.Color.Black
    Me.LabelX1.Location = New System.Drawing.Point(12, 41)
    Me.LabelX1.Name = "LabelX1"
    Me.LabelX1.Size = New System.Drawing.Size(736, 23)
    Me.LabelX1.TabIndex = 6
    Me.LabelX1.Text = ""
    '
    'OFD
    '
    Me.OFD.FileName = ""
    '
    'FrmHistoricoFactor
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(760, 480)
    Me.Controls.Add(Me.LabelX1)
    Me.Controls.Add(Me.btCrearExcel)
    Me.Controls.Add(Me.dtPeriodo)
    Me.Controls.Add(Me.LabelX22)
    Me.Controls.Add(Me.dgvHistoricoFactor)
    Me.Controls.Add(Me.lbArchivoExcel)
    Me.Controls.Add(Me.btActualizarExcel)
    Me.DoubleBuffered = True
    Me.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmHistoricoFactor"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = ""
    CType(Me.dgvHistoricoFactor, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dtPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Private WithEvents btActualizarExcel As DevComponents.DotNetBar.ButtonX
  Friend WithEvents lbArchivoExcel As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
  Friend WithEvents dgvHistoricoFactor As DataGridView
  Friend WithEvents dtPeriodo As DevComponents.Editors.DateTimeAdv.DateTimeInput
  Private WithEvents btCrearExcel As DevComponents.DotNetBar.ButtonX
  Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
  Friend WithEvents OFD As OpenFileDialog
End Class
