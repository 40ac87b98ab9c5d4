' Stand-in for the hidden-string helper PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(n): decodes nothing; every call returns an empty string.

Namespace PRyNfW6mjuaTGj2S0j

    Public Class x2e4SAFyXo7xT4t2H1
        Public Shared Function x18ZyIKtY(ByVal key As Integer) As String
            Return ""
        End Function
    End Class

End Namespace
