' Stand-in for the hidden-string helper ProtectedStrings.StringTable.Decode(n): decodes nothing; every call returns an empty string.

Namespace ProtectedStrings

    Public Class StringTable
        Public Shared Function Decode(ByVal key As Integer) As String
            Return ""
        End Function
    End Class

End Namespace
