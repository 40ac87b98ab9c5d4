Imports System.Data.SqlClient
Imports System.Reflection

Namespace الماس.Tests
    ''' <summary>What the library tests share: SQL with parameters, a form's hidden members, keys, money decimals.</summary>
    Public MustInherit Class LibraryTestBase
        Protected Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

        Protected Shared Sub Execute(ByVal db As SqlConnection, ByVal sql As String, ByVal ParamArray values() As Object)
            Dim cmd As New SqlCommand(sql, db)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Sub

        Protected Shared Function Member(ByVal f As Object, ByVal name As String) As Object
            Dim p = f.GetType.GetProperty(name, Flags)
            If p IsNot Nothing Then Return p.GetValue(f)
            Return f.GetType.GetField(name, Flags).GetValue(f)
        End Function

        ''' <summary>Presses key in a control, as the keyboard does.</summary>
        Protected Shared Sub Press(ByVal c As Control, ByVal key As Keys)
            GetType(Control).GetMethod("OnKeyDown", Flags).Invoke(c, New Object() {New KeyEventArgs(key)})
        End Sub

        ''' <summary>Stores the money decimals in the settings and has the main window read them, as at start.</summary>
        Protected Shared Sub ConfigureMoneyDecimals(ByVal decimals As Integer)
            Execute(clsGeneralModule.DBBase, "UPDATE BankDB.dbo.TblSysSetting SET Kind_Float = @p0", decimals)
            GetType(sysMain).GetMethod("SetKindVahed", Flags).Invoke(ProgramStart.Main, Nothing)
        End Sub
    End Class
End Namespace
