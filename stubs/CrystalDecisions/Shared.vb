' Stand-in for Crystal Reports for .NET, CrystalDecisions.Shared (parameter values): holds the values the program gives a report's parameters.
Imports System.Collections.Generic

Namespace CrystalDecisions.Shared

    Public Class ParameterDiscreteValue
        Public Property Value() As Object
    End Class

    Public Class ParameterValues
        Private ReadOnly mList As New List(Of ParameterDiscreteValue)

        Public Sub Add(ByVal value As ParameterDiscreteValue)
            mList.Add(value)
        End Sub

        Public Sub Clear()
            mList.Clear()
        End Sub

        ''' <summary>The Value of the last entry as it is now; Nothing when there is none.</summary>
        Friend Function LastValue() As Object
            If mList.Count = 0 Then Return Nothing
            Return mList(mList.Count - 1).Value
        End Function
    End Class

End Namespace
