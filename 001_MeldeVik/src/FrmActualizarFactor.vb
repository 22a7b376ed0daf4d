' Lets the user apply a price factor to the catalogue, either typed in or taken from a list of
' exchange rates, filtered by brand and reference and sent with rounding, instance and update
' options to DataAccess.putActualizarFactor. Load wires a background worker that fetches the rate
' list off the UI thread. cargarApariencia starts that worker and refills the rounding list and
' factor log, at load and again after each confirmed update. The worker's completion handler binds
' the rates and re-enables the rate list and cursor that cargarApariencia locked.
Option Strict On
Option Explicit On

Imports Pricing

Public Class FrmActualizarFactor



    ''' <summary>
    ''' Written by the worker thread in bgwDolarToday_DoWork and read by the completion handler on
    ''' the UI thread once the work has finished. If the fetch throws, it keeps its previous value,
    ''' which is Nothing before the first successful load.
    ''' </summary>
    Private dolarToday As List(Of cDolar)

    ''' <summary>
    ''' The instance from this initializer is replaced in the Load handler before any handler is
    ''' attached, so only that later worker is run.
    ''' </summary>
    Dim bgwDolarToday As New System.ComponentModel.BackgroundWorker

    Private Sub FrmActualizarFactor_Load(sender As Object, e As EventArgs) Handles Me.Load
        bgwDolarToday = New System.ComponentModel.BackgroundWorker()

        ' Handlers must be attached before CargarApariencia starts the worker; otherwise the rate
        ' list would never be bound or re-enabled and the cursor would stay on wait.
        AddHandler bgwDolarToday.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf bgwDolarToday_DoWork)
        AddHandler bgwDolarToday.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf bgwDolarToday_RunWorkerCompleted)

        CargarApariencia()

        ckActualizarCostos.Enabled = AppResources.Permissions.AccActualizarCostos
        ckActualizarCostos.Checked = False
        ' Lot updates are offered only when more than one lot instance exists, and then default to
        ' the user's permission.
        If DataAccess.getInstaciasLotes > 1 Then
            ckActualizarLotes.Checked = AppResources.Permissions.AccActualizarLotes
            ckActualizarLotes.Enabled = AppResources.Permissions.AccActualizarLotes
        Else
            ckActualizarLotes.Checked = False
            ckActualizarLotes.Enabled = False
        End If

        With cbInstancias
            .ValueMember = "CODINST"
            .DisplayMember = "DescripAll"
            .DataSource = DataAccess.getInstancias
        End With
        cbInstancias.SelectedIndex = 0
        diFactor.Focus()

        lbIncluyeImpuestosA.Visible = AppResources.Config.PreciosIncluyeIVA


        ' This reads as (DiasLicencia > 30) = True; the button is made visible only then and
        ' otherwise keeps its designer setting.
        If AppResources.LicenseResponse.DiasLicencia > 30 = True Then
            Me.btActualizarFactor.Visible = True
        End If


        ckSoloSimplitPOS.Checked = False
        ckSoloSimplitPOS.Visible = DataAccess.getExisteSimplitPOS

    End Sub
    Private Sub btActualizarFactor_Click(sender As Object, e As EventArgs) Handles btActualizarFactor.Click

        Dim actFactor As New cActFactor()

        With actFactor
            .dFactor = CDec(diFactor.Value)
            .sMarca = txMarcasFactor.Text
            .bDiferenteMarca = ckDiferenteMarca.Checked
            .sRefere = txRefereFactor.Text
            .bDiferenteRefere = ckDiferenteRefere.Checked
            ' SelectedValue holds the iRedondeo member of the chosen rounding row, as bound in
            ' cargarApariencia.
            .iRedondeo = CInt(cbRendodeo.SelectedValue)
            .bActualizarCostos = ckActualizarCostos.Checked
            .bActualizarLotes = ckActualizarLotes.Checked
            .bPrecioIVA = AppResources.Config.PreciosIncluyeIVA
            .oInstancia = DirectCast(Me.cbInstancias.SelectedItem, cInstancias)
            .bActualizarPrecios = ckActualizarPrecios.Checked
            .bSoloSimpliPOS = ckSoloSimplitPOS.Checked

            ' msg becomes the toast shown after the update, while sConfirma is the Yes/No prompt;
            ' msg is built from the checkboxes, not from the flags on actFactor.
            Dim msg As String = "¿Actualizar Catalogo con el Nuevo Factor?" & vbNewLine

            Dim sConfirma As String = "¿Esta seguro que desea actualizar el catalogo?"


            If ckActualizarCostos.Checked Then
                msg &= "       · Se actualizarán costos" & vbNewLine
            End If

            If ckActualizarPrecios.Checked Then
                msg &= "       · Se actualizrán Precios" & vbNewLine
                ' With costs checked the text reads "...precios para costos y precios, ...";
                ' otherwise "...precios para el catalogo, ...".
                sConfirma = String.Format("Se actualizarán los precios para {0}, ¿Esta seguro que desea actualizar el catalogo?", If(ckActualizarCostos.Checked, "costos y precios", "el catalogo"))
            End If


            ' This runs after the flags were copied from the checkboxes, so it overrides them:
            ' prices are updated and costs are not, whatever the other boxes say, and its prompt
            ' replaces the one above.
            If ckSoloSimplitPOS.Checked Then
                .bActualizarPrecios = True
                .bActualizarCostos = False
                sConfirma = "Las sucursales de PelneLia POS se actualizarán únicamente el campo de precios " & vbNewLine & "¿Esta seguro que desea actualizar el catalogo?"
            End If


            msg += "¿Es Correcta la Informacion?" & vbNewLine

            ' Only Yes sends the update; No leaves the form unchanged.
            Select Case MsgBox(sConfirma, MsgBoxStyle.YesNo, AppResources.ProgramData.sNombre)
                Case MsgBoxResult.Yes
                    Dim trresult As TalteRex.cRespTran = DataAccess.putActualizarFactor(actFactor)

                    ' Reloading refreshes the factor log, resets rounding and restarts the rate
                    ' fetch.
                    cargarApariencia()

                    If trresult.EsError Then
                        msg = String.Format("{0}{1}", "Error: ", trresult.ErrorMsg)
                    End If

                    DevComponents.DotNetBar.ToastNotification.Show(Me, msg, 6000, DevComponents.DotNetBar.eToastPosition.MiddleCenter)
            End Select

        End With

    End Sub
   
    Private Sub cargarApariencia()
        ' The default cursor is restored only in bgwDolarToday_RunWorkerCompleted.
        Me.Cursor = Cursors.WaitCursor
        ' The rate list stays disabled until bgwDolarToday_RunWorkerCompleted binds dolarToday
        ' and enables it again.
        Me.cbFactorOrigen.Enabled = False

        ' A rate load still running (the one started at form load) is left to finish; starting
        ' the busy worker again would throw InvalidOperationException.
        If Not bgwDolarToday.IsBusy Then bgwDolarToday.RunWorkerAsync()

        With cbRendodeo

            .ValueMember = "iRedondeo"
            .DisplayMember = "Descrip"
            .DataSource = DataAccess.getRedondeo

            ' Selects the rounding row whose iRedondeo is 0, so each reload starts from that
            ' option.
            .SelectedValue = 0
        End With

        Dim dtLog As DataTable = DataAccess.getObnoLiaFactorLog

        GridFormatter.FactorLog(dgvFactorLog, dtLog)
        

    End Sub

    Private Sub bgwDolarToday_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        ' Runs on a thread-pool thread, so it must not touch controls; any exception reaches
        ' RunWorkerCompleted as e.Error.
        dolarToday = DataAccess.getDolarToday

    End Sub
    Private Sub bgwDolarToday_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

        ' After an error the list is still rebound, using whatever dolarToday last held, and the
        ' form is unlocked.
        If e.Error IsNot Nothing Then
            DevComponents.DotNetBar.ToastNotification.Show(Me, String.Format("{0}{1}", "Error: ", e.Error.Message), 6000, DevComponents.DotNetBar.eToastPosition.MiddleCenter)
        End If
        With cbFactorOrigen
            .ValueMember = "Valor"
            .DisplayMember = "Tipo"
            ' Binding can change the selection and raise cbFactorOrigen_SelectedIndexChanged,
            ' which copies the selected rate's Valor into diFactor and overwrites a typed factor.
            .DataSource = dolarToday
        End With

        cbFactorOrigen.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cbFactorOrigen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFactorOrigen.SelectedIndexChanged
        ' A null SelectedValue, as with an empty or unbound list, converts to 0 through CDbl.
        Me.diFactor.Value = CDbl(cbFactorOrigen.SelectedValue)
    End Sub
    Private Sub FrmActualizarFactor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is marked handled so it does not reach the focused control, and is turned into Tab
        ' to move focus to the next field.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyChar = ChrW(27) Then
        End If
    End Sub
End Class
