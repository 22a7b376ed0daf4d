' Stand-in for the hidden string table: it holds no data. Every string it is asked for is its own
' id as text (GetString(98641) gives "98641"), so a reader sees where a hidden value stands.
Namespace Global.Pricing
    Module StringTable

        Public Function GetString(ByVal id As Integer) As String
            Return id.ToString()
        End Function

    End Module
End Namespace
