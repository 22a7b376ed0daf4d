' Stand-in for the hidden number table: it holds no data. Every number it is asked for is 1, the
' least that every caller takes (a date part must be at least 1).
Namespace Global.Pricing
    Module NumberTable

        Public Function GetValue(ByVal id As Integer) As Integer
            Return 1
        End Function

        Public Function GetNumber(ByVal id As Integer) As Integer
            Return GetValue(id)
        End Function

    End Module
End Namespace
