' Binds a data source to a DataGridView and restyles it for one particular listing; each public
' Sub handles one listing and follows the same sequence. Each Sub hides the grid, clears and
' resets DataSource so the columns are rebuilt, and colours the headers from
' AppState.PrimaryColor. It then sets header text, width and format by column position, hides the
' trailing columns, applies fill sizing and borderless cells, and finally shows the grid and
' clears the selection. Because columns are addressed by index, the field order of the bound
' source decides what each header describes. The colours and format strings are read from AppState
' at call time, so later changes to them apply only to grids formatted afterwards.
Imports Pricing

Public Module GridFormatter
    ''' <summary>
    ''' Needs at least 4 source columns (the supplier search's cSAPROV), because column 3 is
    ''' addressed directly; every column from 12 on is hidden.
    ''' </summary>
    Public Sub gridBuscar(ByVal dgv As DataGridView, ByVal DataT As Object)
        ' Keeping the grid hidden while it is rebound and restyled means it is not redrawn after
        ' every property change; it is shown again only once the layout is complete.
        dgv.Visible = False

        dgv.DataSource = Nothing
        dgv.DataSource = DataT

        For Each itm In dgv.Columns
            With itm
                .HeaderCell.Style.BackColor = AppState.PrimaryColor
                .HeaderCell.Style.ForeColor = Color.White
                ' ReadOnly on every column stops in-place editing, so the grid works only as a
                ' list to pick from.
                .ReadOnly = True
            End With
        Next

        With dgv.Columns(0)
            .HeaderText = ""
            .Width = 10
        End With

        With dgv.Columns(1)
            .HeaderText = ""
            .Width = 20
        End With

        With dgv.Columns(2)
            .HeaderText = ""
            .Width = 50
        End With

        With dgv.Columns(3)
            .HeaderText = ""
            .Width = 50
        End With

        ' The loop runs only when the source has more than 12 columns. For example, with 15
        ' columns it hides indexes 12, 13 and 14, while columns 4 to 11 keep their source headers
        ' and stay visible.
        For i As Integer = 12 To dgv.ColumnCount - 1
            With dgv.Columns(i)
                .HeaderText = ""
                .Width = 15
                .Visible = False
            End With
        Next

        dgv.CellBorderStyle = DataGridViewCellBorderStyle.None
        dgv.DefaultCellStyle.SelectionBackColor = AppState.SecondaryColor
        ' In Fill mode the visible columns stretch to cover the grid's width, and hidden columns
        ' take up no space.
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Custom header BackColor and ForeColor only take effect once visual styles are turned off
        ' for the headers.
        dgv.EnableHeadersVisualStyles = False
        dgv.RowHeadersVisible = False
        dgv.AdvancedCellBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
        dgv.AdvancedCellBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None
        dgv.Visible = True

        ' Binding can select the first cell, so the selection is cleared after the grid is shown
        ' to leave no row highlighted at first.
        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Needs at least 3 source columns. Only columns 0 to 2 stay visible, and column 2 gets most of
    ''' the width.
    ''' </summary>
    Public Sub gridItemsAuditoria(ByVal dgv As DataGridView, ByVal DataT As Object)
        dgv.Visible = False

        dgv.DataSource = Nothing
        dgv.DataSource = DataT

        For Each itm In dgv.Columns
            With itm
                .HeaderCell.Style.BackColor = AppState.PrimaryColor
                .HeaderCell.Style.ForeColor = Color.White
                .ReadOnly = True
            End With
        Next

        With dgv.Columns(0)
            .HeaderText = ""
            .Width = 20
        End With

        With dgv.Columns(1)
            .HeaderText = ""
            .Width = 50
        End With

        With dgv.Columns(2)
            .HeaderText = ""
            .Width = 600
        End With

        ' From index 3 on, every column is hidden. With exactly 3 columns the loop does not run.
        For i As Integer = 3 To dgv.ColumnCount - 1
            With dgv.Columns(i)
                .HeaderText = ""
                .Width = 15
                .Visible = False
            End With
        Next

        ' The grid control is fixed at 700 pixels wide, so in Fill mode the three visible columns
        ' share that width.
        dgv.Width = 700
        dgv.CellBorderStyle = DataGridViewCellBorderStyle.None
        dgv.DefaultCellStyle.SelectionBackColor = AppState.SecondaryColor
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.EnableHeadersVisualStyles = False
        dgv.RowHeadersVisible = False
        dgv.AdvancedCellBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
        dgv.AdvancedCellBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None
        dgv.Visible = True

        dgv.ClearSelection()

    End Sub
    ''' <summary>
    ''' Needs at least 7 source columns because column 6 is addressed directly. Columns 2 to 5 are
    ''' headed Titulo, Descripcion, Moneda and Costo and wrap long text, and everything from column
    ''' 7 on is hidden.
    ''' </summary>
    Public Sub Saitem(ByVal dgv As DataGridView, ByVal DataT As Object)
        dgv.Visible = False

        dgv.DataSource = Nothing
        ' Unlike the other Subs, this one styles headers after the layout has been set, in the
        ' loop near the end, rather than straight after binding.
        dgv.DataSource = DataT
        With dgv.Columns(0)
            .HeaderText = ""
            .Width = 20
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgv.Columns(1)
            .HeaderText = ""
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgv.Columns(2)
            .HeaderText = "Titulo"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Wrapping only spreads text over several lines if rows can grow taller; the
            ' AutoSizeRowsMode setting further down allows that.
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
        End With

        With dgv.Columns(3)
            .HeaderText = "Descripcion"
            .Width = 500
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
        End With

        With dgv.Columns(4)
            .HeaderText = "Moneda"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
        End With

        With dgv.Columns(5)
            .HeaderText = "Costo"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
        End With

        With dgv.Columns(6)
            .HeaderText = ""
            .Width = 20
        End With

        For i As Integer = 7 To dgv.ColumnCount - 1
            With dgv.Columns(i)
                .Width = 20
                .Visible = False
            End With
        Next

        dgv.CellBorderStyle = DataGridViewCellBorderStyle.None
        dgv.DefaultCellStyle.SelectionBackColor = AppState.SecondaryColor
        ' DisplayedCells sizes row heights from the rows currently on screen, so wrapped Titulo
        ' and Descripcion text is measured only for visible rows.
        dgv.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.EnableHeadersVisualStyles = False
        dgv.RowHeadersVisible = False

        dgv.AdvancedCellBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
        dgv.AdvancedCellBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None

        ' The upper bound ColumnCount - 6 limits this loop to the leading columns. With 10 columns
        ' it styles indexes 0 to 4, and with 7 columns only 0 and 1; the rest keep the default
        ' header style, sorting and editability.
        For i As Integer = 0 To dgv.ColumnCount - 6
            dgv.Columns.Item(i).HeaderCell.Style.BackColor = AppState.PrimaryColor
            dgv.Columns.Item(i).HeaderCell.Style.ForeColor = Color.White
            dgv.Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
            dgv.Columns.Item(i).ReadOnly = True
        Next

        dgv.Visible = True
        dgv.ClearSelection()
    End Sub
    ''' <summary>
    ''' Needs at least 4 source columns. Column 0 shows a date and time, columns 1 and 2 use the
    ''' format text held in AppState.FactorFormat, and everything from column 4 on is hidden.
    ''' </summary>
    Public Sub HistoricoFactor(ByVal dgv As DataGridView, ByVal DataT As Object)
        dgv.Visible = False

        dgv.DataSource = Nothing
        dgv.DataSource = DataT

        For Each itm In dgv.Columns
            With itm
                .HeaderCell.Style.BackColor = AppState.PrimaryColor
                .HeaderCell.Style.ForeColor = Color.White
                .ReadOnly = True
            End With
        Next

        With dgv.Columns(0)
            .HeaderText = "Fecha"
            .Width = 50
            ' This format applies only when the cell value is a DateTime. It gives a 12-hour clock
            ' followed by the current culture's AM/PM designator, so 14:05 displays as 02:05 with
            ' the PM marker.
            .DefaultCellStyle.Format = "dd/MM/yyyy hh:mm tt"
        End With

        With dgv.Columns(1)
            .HeaderText = "Factor"
            .Width = 100
            ' AppState.FactorFormat is used as a .NET format string here, so it must hold a valid one
            ' for the column's value type.
            .DefaultCellStyle.Format = AppState.FactorFormat
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgv.Columns(2)
            .HeaderText = "Valor"
            .Width = 100
            .DefaultCellStyle.Format = AppState.FactorFormat
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgv.Columns(3)
            .HeaderText = ""
            .Width = 20
        End With

        ' Column 3 stays visible but blank-headed and narrow; every column from index 4 on is
        ' hidden.
        For i As Integer = 4 To dgv.ColumnCount - 1
            With dgv.Columns(i)
                .Width = 15
                .Visible = False
            End With
        Next

        dgv.CellBorderStyle = DataGridViewCellBorderStyle.None
        dgv.DefaultCellStyle.SelectionBackColor = AppState.SecondaryColor
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.EnableHeadersVisualStyles = False
        dgv.RowHeadersVisible = False
        dgv.AdvancedCellBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
        dgv.AdvancedCellBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None
        dgv.Visible = True

        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Needs at least 6 source columns. Date and time come in separate columns, 0 and 1; only
    ''' column 0 carries a date format, and column 1 is shown as it arrives.
    ''' </summary>
    Public Sub FactorLog(ByVal dgv As DataGridView, ByVal DataT As Object)
        dgv.Visible = False

        dgv.DataSource = Nothing
        dgv.DataSource = DataT

        With dgv.Columns(0)
            .HeaderText = "Fecha"
            .Width = 120
            ' Only the date part is shown here, since the time is expected in column 1.
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgv.Columns(1)
            .HeaderText = "Hora"
            .Width = 70
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgv.Columns(2)
            .HeaderText = "Factor"
            .Width = 120
            .DefaultCellStyle.Format = AppState.FactorFormat
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgv.Columns(3)
            .HeaderText = "Costo"
            .Width = 120
            ' Costo uses the same AppState.FactorFormat text as the Factor column, so a change to
            ' that setting alters both.
            .DefaultCellStyle.Format = AppState.FactorFormat
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgv.Columns(4)
            .HeaderText = "Responsable"
            .Width = 500
        End With

        With dgv.Columns(5)
            .HeaderText = ""
            .Width = 20
        End With

        For i As Integer = 6 To dgv.ColumnCount - 1
            With dgv.Columns(i)
                .Width = 15
                .Visible = False
            End With
        Next

        dgv.CellBorderStyle = DataGridViewCellBorderStyle.None
        dgv.DefaultCellStyle.SelectionBackColor = AppState.SecondaryColor
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.EnableHeadersVisualStyles = False
        dgv.RowHeadersVisible = False
        dgv.AdvancedCellBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
        dgv.AdvancedCellBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None

        ' As in Saitem, the bound ColumnCount - 6 decides how many headers get styled. With
        ' exactly 6 columns only column 0 is styled, read-only and unsortable; with 8 columns,
        ' indexes 0 to 2.
        For i As Integer = 0 To dgv.ColumnCount - 6
            dgv.Columns.Item(i).HeaderCell.Style.BackColor = AppState.PrimaryColor
            dgv.Columns.Item(i).HeaderCell.Style.ForeColor = Color.White
            dgv.Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
            dgv.Columns.Item(i).ReadOnly = True
        Next

        dgv.Visible = True
        dgv.ClearSelection()
    End Sub


    ''' <summary>
    ''' Needs at least 6 source columns. Columns 0 to 4 are Fecha, Factor, Valor, Precio and
    ''' Usuario, and only Fecha has a display format, so the numeric columns show their raw values.
    ''' </summary>
    Public Sub PrecioLog(ByVal dgv As DataGridView, ByVal DataT As Object)
        dgv.Visible = False

        dgv.DataSource = Nothing
        dgv.DataSource = DataT

        For Each itm In dgv.Columns
            With itm
                .HeaderCell.Style.BackColor = AppState.PrimaryColor
                .HeaderCell.Style.ForeColor = Color.White
                .ReadOnly = True
            End With
        Next

        With dgv.Columns(0)
            .HeaderText = "Fecha"
            .Width = 75
            ' The 12-hour format with an AM/PM designator only applies when column 0 holds
            ' DateTime values.
            .DefaultCellStyle.Format = "dd/MM/yyyy hh:mm tt"
        End With

        With dgv.Columns(1)
            .HeaderText = "Factor"
            .Width = 120
        End With

        With dgv.Columns(2)
            .HeaderText = "Valor"
            .Width = 120
        End With

        With dgv.Columns(3)
            .HeaderText = "Precio"
            .Width = 120
        End With

        With dgv.Columns(4)
            .HeaderText = "Usuario"
            .Width = 120
        End With

        With dgv.Columns(5)
            .HeaderText = ""
            .Width = 20
        End With

        ' Columns from index 6 on are hidden; column 5 stays visible with no header text.
        For i As Integer = 6 To dgv.ColumnCount - 1
            With dgv.Columns(i)
                .Width = 15
                .Visible = False
            End With
        Next

        dgv.CellBorderStyle = DataGridViewCellBorderStyle.None
        dgv.DefaultCellStyle.SelectionBackColor = AppState.SecondaryColor
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.EnableHeadersVisualStyles = False
        dgv.RowHeadersVisible = False
        dgv.AdvancedCellBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
        dgv.AdvancedCellBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None
        dgv.Visible = True

        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Needs at least 3 source columns. Only columns 0 to 2 stay visible, and column 2 is formatted
    ''' with the text held in AppState.FixedFormat.
    ''' </summary>
    Public Sub gridItems(ByVal dgv As DataGridView, ByVal DataT As Object)
        dgv.Visible = False

        dgv.DataSource = Nothing
        dgv.DataSource = DataT

        For Each itm In dgv.Columns
            With itm
                .HeaderCell.Style.BackColor = AppState.PrimaryColor
                .HeaderCell.Style.ForeColor = Color.White
                .ReadOnly = True
            End With
        Next

        With dgv.Columns(0)
            .HeaderText = ""
            .Width = 20
        End With

        With dgv.Columns(1)
            .HeaderText = ""
            .Width = 50
        End With

        With dgv.Columns(2)
            .HeaderText = "Moneda"
            .Width = 100
            .DefaultCellStyle.Format = AppState.FixedFormat
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        ' Columns from index 3 on are hidden. The 100-pixel width given to them has no visible
        ' effect because they are not displayed.
        For i As Integer = 3 To dgv.ColumnCount - 1
            With dgv.Columns(i)
                .HeaderText = ""
                .Width = 100
                .Visible = False
            End With
        Next

        dgv.CellBorderStyle = DataGridViewCellBorderStyle.None
        dgv.DefaultCellStyle.SelectionBackColor = AppState.SecondaryColor
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.EnableHeadersVisualStyles = False
        dgv.RowHeadersVisible = False
        dgv.AdvancedCellBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
        dgv.AdvancedCellBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None
        ' Clearing the selection after the grid becomes visible again leaves no row selected when
        ' the list first appears.
        dgv.Visible = True

        dgv.ClearSelection()

    End Sub
End Module
