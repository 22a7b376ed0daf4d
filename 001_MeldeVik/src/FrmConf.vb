''' <summary>
''' Embeds four settings forms in their matching side navigation panels when the window loads, so
''' each panel shows its form in place rather than in a separate window.
''' </summary>
Public Class FrmConf

    Private Sub FrmConf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.FormContenedor(SideNavPanelUsuarios, FrmConfUsuarios)
        Me.FormContenedor(SideNavPanelReportes, FrmConfReportes)
        Me.FormContenedor(SideNavPanelConfiguracion, FrmConfiguraciones)
        Me.FormContenedor(SideNavPanelActualizar, FrmConfActualizar)

    End Sub

    Private Sub FormContenedor(ByRef c_panel As DevComponents.DotNetBar.Controls.SideNavPanel, ByVal c_form As Form)
        c_panel.Controls.Clear()
        ' WinForms refuses to add a top-level form to another control's collection, so this must
        ' come before Add.
        c_form.TopLevel = False
        c_panel.Controls.Add(c_form)
        c_form.Show()
    End Sub

End Class
