' Shows the factor history for the period picked in dtPeriodo, bound through one BindingSource to
' the grid, and reloads it when the date changes. It can write that history to an Excel sheet, or
' import a workbook given by drag-and-drop, Ctrl+V or a file dialog. Every import path goes
' through procesarArchivo, which records the file in lbArchivoExcel and enables the import button.
' btActualizarExcel then reads that file, stores the table and refreshes the grid.
Imports System.Threading.Thread
Imports System.Globalization.CultureInfo
Imports TalteRex.Excel
Imports MeldeVik.Constantes
Imports DevComponents.DotNetBar

Public Class FrmHistoricoFactor

  ''' <summary>
  ''' Shared by the grid and every reload, so replacing its DataSource is all it takes to refresh
  ''' what the grid shows.
  ''' </summary>
  Private bsHistoricoFactor As BindingSource = New BindingSource

  Private Sub FrmHistoricoFactor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Sets the Spanish culture on the UI thread, so dates and numbers are formatted that way from
    ' here on.
    CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-ES")
    Me.AllowDrop = True
    dtPeriodo.Value = Now
    lbArchivoExcel.Text = ""
    bsHistoricoFactor.DataSource = PriceModifier.ObtenerHistoricoFactor(dtPeriodo.Value)
    GridFormatter.HistoricoFactor(dgvHistoricoFactor, bsHistoricoFactor)
    ' The export and import buttons are made visible only when the license reports more than zero
    ' days; otherwise their visibility is left unchanged.
    If Pricing.AppResources.LicenseResponse.DiasLicencia > 0 Then
      btActualizarExcel.Visible = True
      btCrearExcel.Visible = True
    End If
  End Sub
  Private Sub btCrearExcel_Click(sender As Object, e As EventArgs) Handles btCrearExcel.Click
    Dim Periodo As DateTime = dtPeriodo.Value
    Dim HistoricoFactor = PriceModifier.ObtenerHistoricoFactor(Periodo)
    ' This drops the "Comment" column so it is not written to the sheet.
    ' DataColumnCollection.Remove throws if the table has no such column.
    HistoricoFactor.Columns.Remove("Comment")
    ' The sheet name is "Historico" followed by the period's four-digit year.
    Dim Hoja = String.Format("Historico{0}", Periodo.ToString("yyyy"))
    Dim Msg = String.Format("No hay datos para generar historico Moneda [{0}]", Hoja)
    If HistoricoFactor.Rows.Count > 0 Then
      Dim Result = PutLibros(HistoricoFactor, Hoja)
      ' If PutLibros reports failure in Item1, Msg keeps the "No hay datos..." text built above.
      If Result.Item1 Then Msg = String.Format("Se creo la hoja con Nombre:[{0}] en el archivo excel.{1} Archivo : {2}", Hoja, "<BR>", Result.Item2)
    Else
      Msg = "No hay Datos"
    End If
    ToastNotification.Show(Me, Msg, 2000, eToastPosition.BottomRight)
  End Sub
  Private Sub FrmHistoricoFactor_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
    If e.Data.GetDataPresent(DataFormats.FileDrop) Then
      e.Effect = DragDropEffects.Copy
    End If
  End Sub

  Private Sub FrmHistoricoFactor_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop
    ' The button is disabled first, so it stays disabled unless a dropped file passes
    ' procesarArchivo; with several qualifying files, the last one ends up in the label.
    btActualizarExcel.Enabled = False
    lbArchivoExcel.Text = ""
    Dim archivos() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
    For Each archivo As String In archivos
      Dim FI As System.IO.FileInfo = New IO.FileInfo(archivo)
      Select Case FI.Extension.ToUpper
        Case ".XLSX", ".XLS"
          procesarArchivo(archivo)
        Case Else
      End Select
    Next archivo
  End Sub

  Private Sub FrmHistoricoFactor_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
    If e.Control And e.KeyCode = Keys.V Then
      Dim Msg = "Se intento pegar"
      ToastNotification.Show(Me, Msg, 2000)
      If Clipboard.GetFileDropList().Count > 0 Then
        ' Matches any path containing ".XLS" anywhere, so .xlsm paths also pass this check.
        If Clipboard.GetFileDropList()(0).ToUpper().Contains(".XLS") Or Clipboard.GetFileDropList()(0).ToUpper().Contains(".XLSX") Then
          procesarArchivo(Clipboard.GetFileDropList()(0))
        End If
      End If
    End If
  End Sub


  Private Sub FrmHistoricoFactor_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDoubleClick
    With OFD
      .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
      .FileName = ""
      .Filter = "Archivos Excel(*.xls *.xlsx *.xlsm)|*.xls;*.xlsx;*.xlsm"
    End With
    OFD.ShowDialog()
    ' FileName was cleared before the dialog opened, so a cancelled dialog leaves it empty and
    ' nothing is processed.
    If OFD.FileName.Length > 0 Then
      Dim FI As IO.FileInfo = New IO.FileInfo(OFD.FileName)
      Select Case FI.Extension.ToUpper
        Case ".XLSX", ".XLS"
          procesarArchivo(OFD.FileName)
        Case Else
      End Select
    End If
  End Sub
  ''' <summary>
  ''' A file that lacks the sheet leaves the label and button as they were.
  ''' </summary>
  Private Sub procesarArchivo(ByVal FileName As String)

    Dim _Sheets = GetHojas(FileName)
    ' The import button is enabled only when the sheet named by _hoja is among the workbook's
    ' sheets.
    Dim i = _Sheets.IndexOf(_hoja)
    If i >= 0 Then
      lbArchivoExcel.Text = FileName
      btActualizarExcel.Enabled = True
    End If
  End Sub

  Private Sub btActualizarExcel_Click(sender As Object, e As EventArgs) Handles btActualizarExcel.Click
    LeerExcell()
  End Sub
  Private Sub LeerExcell()
    ' Reads from the path stored in the label. That path is set only by procesarArchivo, which
    ' also enables this button.
    Dim _Tabla = GetTablas(lbArchivoExcel.Text, _hoja, 6)
    DataAccess.putObnoLiaPrecioMonedaLog(_Tabla)
    Dim Periodo As DateTime = dtPeriodo.Value
    bsHistoricoFactor.DataSource = PriceModifier.ObtenerHistoricoFactor(Periodo)
    Dim Msg = "Importacion Finalizada"
    ToastNotification.Show(Me, Msg, 2000)
  End Sub

  Private Sub dtPeriodo_ValueChanged(sender As Object, e As EventArgs) Handles dtPeriodo.ValueChanged
    Dim Periodo As DateTime = dtPeriodo.Value
    bsHistoricoFactor.DataSource = PriceModifier.ObtenerHistoricoFactor(Periodo)
  End Sub
End Class
