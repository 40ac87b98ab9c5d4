' Stand-in for the hidden-string helpers the program calls unqualified (LoadRes, r_Strings, r_Message, Lang, Decrypt(n, b)); the program imports the namespace HiddenStrings: they decode nothing; every call returns an empty string.

Namespace HiddenStrings

    Public Module HiddenStringCalls
        Public Function LoadRes(ByVal key As Integer) As String
            Return ""
        End Function

        Public Function r_Strings(ByVal key As Integer) As String
            Return ""
        End Function

        Public Function r_Message(ByVal key As Integer) As String
            Return ""
        End Function

        Public Function Lang(ByVal key As Integer) As String
            Return ""
        End Function

        Public Function Decrypt(ByVal key As Integer, ByVal flag As Boolean) As String
            Return ""
        End Function
    End Module

End Namespace
