' Compares the costs of a preset item list against costs read from the data layer, keeping only
' items whose cost differs. On load it shows how many such items there are, along with their
' stock-weighted current, new and difference totals. Those items can be exported to a timestamped
' Excel workbook. lItems must be set before the form loads. bCostosVerificados becomes True on
' load and drops to False only when the user confirms the Excel update, so after closing it shows
' which way the form was left.
Imports TalteRex
Imports TalteRex.Extensiones

Public Class FrmVerificarCostos
    Public lItems As List(Of cItems)
    Dim lItemsDifCosto As New List(Of cItems)
    Public bCostosVerificados As Boolean = False

    Private Sub FrmVerificarCostos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.Icon
        bCostosVerificados = True

        ' lItemsDifCosto, built from these costs, is the one list that both the labels and the
        ' export read.
        Dim lCostosActuales = DataAccess.getSAPRODCostos(lItems)
        lItemsDifCosto = PriceModifier.DiferenciaCosto(lCostosActuales, lItems)
        Dim iniTime As DateTime = Now()

        Dim grouped = lItemsDifCosto.GroupBy(Function(x) x.Comment,
                                             Function(x) x,
                                             Function(k, c) New With {.Value = k, .Group = c})


        ' Totals add up every Comment group, as lbProdLeidos counts every item in all groups.
        Dim porGrupo = grouped.Select(Function(x) New With {.CostoAct = x.Group.Sum(Function(it) it.Existen * it.CostPro), .CostoNuevo = x.Group.Sum(Function(it) it.Existen * it.CostProEx)}).ToList
        ' With no differing items there are no groups, so totales stays Nothing and the cost
        ' labels keep their design-time text. Example: one item with Existen 10, CostPro 2 and
        ' CostProEx 3 gives 20 current, 30 new and a difference of 10.
        Dim totales = If(porGrupo.Count > 0, New With {.CostoAct = porGrupo.Sum(Function(t) t.CostoAct), .CostoNuevo = porGrupo.Sum(Function(t) t.CostoNuevo)}, Nothing)

        lbProdLeidos.Text = lItemsDifCosto.Count
        If totales IsNot Nothing Then
            lbCostoActual.Text = totales?.CostoAct.stNum
            lbCostoNuevo.Text = totales?.CostoNuevo.stNum
            lbDiferencia.Text = (totales.CostoNuevo - totales.CostoAct).stNum
        End If

    End Sub

    Private Sub btExportar_Click(sender As Object, e As EventArgs) Handles btExportar.Click
        ' Diferencia equals Existen times (CostProEx minus CostPro), so it is negative when the
        ' new cost is lower.
        Dim dtToEx As DataTable = lItemsDifCosto.Select(Function(x) New With {x.CodProd, x.Descrip, x.Refere, x.Existen, x.CostPro, .TotalCostPro = x.Existen * x.CostPro, x.CostProEx, .TotalCostProEx = x.Existen * x.CostProEx, x.CostActEx, .Diferencia = (x.Existen * x.CostProEx) - (x.Existen * x.CostPro)}).ToList.toDataTable
        dtToEx.TableName = "Productos"
        Dim NameBook As String = $"AlveVex_DiferenciasCostos_{Now:yyyyMMdd_HHmmss}"

        Dim msgResult As String = $"No se pudo crear el libro {NameBook}"

        If dtToEx.Rows.Count > 0 Then
            Dim tupleResult = Excel.Excel.PutLibros(dtToEx, NameBook)
            ' Item1 reports success, and Item2 is appended to the toast text.
            If tupleResult.Item1 Then msgResult = $"SE HA CREADO EL LIBRO {NameBook}, CORRECTAMENTE!!.{vbCrLf}{tupleResult.Item2} "
        Else
            msgResult = "No hay Datos Suficientes para Generar el libro!"
        End If
        DevComponents.DotNetBar.ToastNotification.Show(Me, msgResult, 3000)
    End Sub

    Private Sub btActualizarExcel_Click(sender As Object, e As EventArgs) Handles btActualizarExcel.Click
        Dim msg As String = "Estas seguro que deseas actualizar Excel con la información de costos actuales?"
        Dim result = MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Pricing.AppResources.ProgramData.sNombre)
        If result = MsgBoxResult.No Then Exit Sub

        bCostosVerificados = False

        Me.Close()
    End Sub

End Class
