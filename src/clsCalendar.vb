' Builds the calendar message text for a Gregorian date. It converts the date to Shamsi and looks
' up its ID_SMM in LET0003. It then joins every matching LET0005 text into one CRLF-separated
' string. DBBase must be an open connection.
Imports Class_Library
Namespace الماس
Public Module clsCalendar
    Public DataSet_kala As New DataSet
    Public Dv_ok As Boolean
    Public indx_p As Byte

    Public Function GetMsg(ByVal dMiladi As Date) As String
        Dim Str_M As String = ""
        Dim dr As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand
        Dim Id_Smm As Integer = 0
        Dim dShamsi As String = clsDate.MiToSh(dMiladi.Year, dMiladi.Month, dMiladi.Day)
        Dim Ret As String
        cmd = New SqlClient.SqlCommand("SELECT ID_SMM FROM LET0003 WHERE SHS0001=@Shamsi", DBBase)
        cmd.Parameters.AddWithValue("@Shamsi", dShamsi)

        Try
            dr = cmd.ExecuteReader
            ' If no row matches, Id_Smm stays 0, and that 0 is used in the filters and in the
            ' MIToGH conversion.
            If dr.Read Then Id_Smm = dr.Item(0)
            dr.Close()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@IdSmm", Id_Smm)
            ' Substring(5, 5) keeps the five characters after index 4, e.g. "07/15" from
            ' "1402/07/15".
            cmd.Parameters.AddWithValue("@ShDay", dShamsi.Substring(5, 5))
            cmd.Parameters.AddWithValue("@MiDay", dMiladi.ToString.Substring(5, 5))
            cmd.Parameters.AddWithValue("@GhDay", clsDate.MIToGH(dMiladi, Id_Smm).ToString.Substring(5, 5))
            cmd.CommandText = "SELECT LET0005.SHS0005 FROM LET0005 WHERE (ID_SMM = @IdSmm AND SHS0005 LIKE '%' + @ShDay + '%' AND GRG0005 LIKE '%' + @MiDay + '%') or (ID_SMM = @IdSmm AND SHS0005 LIKE '%' + @GhDay + '%')"
            dr = cmd.ExecuteReader
            While dr.Read
                Str_M = Str_M + (dr.Item(0) + vbCrLf)
            End While
            ' Drops the final CRLF. With no rows Str_M is empty, so Substring throws and the Catch
            ' returns "".
            Ret = Str_M.Substring(0, Str_M.Length - 2)
        Catch ex As Exception
            Ret = ""
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return Ret
    End Function
End Module
End Namespace
