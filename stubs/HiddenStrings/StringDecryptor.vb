' Stand-in for the hidden-string helper StringProtection.StringDecryptor.Decrypt(n): decodes nothing; every call returns an empty string.

Namespace StringProtection

    Public Class StringDecryptor
        Public Shared Function Decrypt(ByVal key As Integer) As String
            Return ""
        End Function
    End Class

End Namespace
