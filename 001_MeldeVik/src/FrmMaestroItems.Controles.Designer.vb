Partial Class FrmMaestroItems
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    Private WithEvents lbCodprod As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txProducto As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents dgProductos As System.Windows.Forms.DataGridView
    Private WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Private WithEvents lbDescripEmpaque As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX27 As DevComponents.DotNetBar.LabelX
    Friend WithEvents diPrecio3Ex As DevComponents.Editors.DoubleInput
    Private WithEvents LabelX29 As DevComponents.DotNetBar.LabelX
    Friend WithEvents diPrecio1UEx As DevComponents.Editors.DoubleInput
    Friend WithEvents diCostProEx As DevComponents.Editors.DoubleInput
    Private WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Private WithEvents ckActivo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents diPrecio2UEx As DevComponents.Editors.DoubleInput
    Friend WithEvents diCostAntEx As DevComponents.Editors.DoubleInput
    Private WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Private WithEvents btActualizarPrecios As DevComponents.DotNetBar.ButtonX
    Friend WithEvents diPrecio3UEx As DevComponents.Editors.DoubleInput
    Friend WithEvents diCostActEx As DevComponents.Editors.DoubleInput
    Private WithEvents lbDescrip As DevComponents.DotNetBar.LabelX
    Friend WithEvents diPrecio2 As DevComponents.Editors.DoubleInput
    Friend WithEvents diPrecioU2 As DevComponents.Editors.DoubleInput
    Private WithEvents LabelX33 As DevComponents.DotNetBar.LabelX
    Friend WithEvents diPrecio2Ex As DevComponents.Editors.DoubleInput
    Private WithEvents lbFactor As DevComponents.DotNetBar.LabelX
    Friend WithEvents diPrecioU1 As DevComponents.Editors.DoubleInput
    Private WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents diPrecio1 As DevComponents.Editors.DoubleInput
    Friend WithEvents diPrecioU3 As DevComponents.Editors.DoubleInput
    Private WithEvents LabelX31 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents diPrecio3 As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX34 As DevComponents.DotNetBar.LabelX
    Friend WithEvents diCostPro As DevComponents.Editors.DoubleInput
    Friend WithEvents diPrecio1Ex As DevComponents.Editors.DoubleInput
    Private WithEvents lbRefere As DevComponents.DotNetBar.LabelX
End Class
