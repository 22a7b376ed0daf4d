<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogin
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
        Me.BtAcep = New DevComponents.DotNetBar.ButtonX()
        Me.BtCancel = New DevComponents.DotNetBar.ButtonX()
        Me.txUsuario = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txPassword = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'BtAcep
        '
        Me.BtAcep.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtAcep.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BtAcep.Enabled = False
        Me.BtAcep.Location = New System.Drawing.Point(10, 169)
        Me.BtAcep.Name = "BtAcep"
        Me.BtAcep.Size = New System.Drawing.Size(105, 28)
        Me.BtAcep.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtAcep.TabIndex = 2
        Me.BtAcep.Text = "Aceptar"
        '
        'BtCancel
        '
        Me.BtCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BtCancel.Location = New System.Drawing.Point(143, 169)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(109, 28)
        Me.BtCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtCancel.TabIndex = 3
        Me.BtCancel.Text = "Cancel"
        '
        'txUsuario
        '
        Me.txUsuario.BackColor = System.Drawing.Color.White
        Me.txUsuario.Border.Class = "TextBoxBorder"
        Me.txUsuario.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txUsuario.DisabledBackColor = System.Drawing.Color.White
        Me.txUsuario.ForeColor = System.Drawing.Color.Black
        Me.txUsuario.Location = New System.Drawing.Point(143, 92)
        Me.txUsuario.MaxLength = 10
        Me.txUsuario.Name = "txUsuario"
        Me.txUsuario.Size = New System.Drawing.Size(109, 20)
        Me.txUsuario.TabIndex = 0
        '
        'txPassword
        '
        Me.txPassword.BackColor = System.Drawing.Color.White
        Me.txPassword.Border.Class = "TextBoxBorder"
        Me.txPassword.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txPassword.DisabledBackColor = System.Drawing.Color.White
        Me.txPassword.ForeColor = System.Drawing.Color.Black
        Me.txPassword.Location = New System.Drawing.Point(143, 130)
        Me.txPassword.MaxLength = 4
        Me.txPassword.Name = "txPassword"
        Me.txPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txPassword.Size = New System.Drawing.Size(109, 20)
        Me.txPassword.TabIndex = 1
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(40, 93)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(74, 18)
        Me.LabelX2.TabIndex = 5
        Me.LabelX2.Text = "Usuario :"
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(6, 131)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(108, 19)
        Me.LabelX1.TabIndex = 4
        Me.LabelX1.Text = "Password :"
        '
        'FrmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(302, 224)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.txPassword)
        Me.Controls.Add(Me.txUsuario)
        Me.Controls.Add(Me.BtCancel)
        Me.Controls.Add(Me.BtAcep)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "FrmLogin"
        Me.SettingsButtonText = "Configuracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Access Login"
        Me.ResumeLayout(False)

    End Sub
   
    Private WithEvents BtAcep As DevComponents.DotNetBar.ButtonX
    Private WithEvents BtCancel As DevComponents.DotNetBar.ButtonX
    Private WithEvents txUsuario As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents txPassword As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
