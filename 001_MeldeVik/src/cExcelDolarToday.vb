''' <summary>
''' Pairs a Fecha text in year/month/day order with a rate, and rebuilds it as a Date.
''' </summary>
Public Class cExcelDolarToday
    Property Fecha As String
    Property DolarToday As Decimal
    ReadOnly Property FechaReal As Date
        Get
            ' Fecha is split once per part; fewer than three parts throws
            ' IndexOutOfRangeException.
            Dim lAnno As Integer = Me.Fecha.Split("/")(0)
            Dim lMes As Integer = Me.Fecha.Split("/")(1)
            Dim lDia As Integer = Me.Fecha.Split("/")(2)
            Return New Date(lAnno, lMes, lDia)
        End Get
    End Property
End Class
