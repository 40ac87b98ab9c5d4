' Shows the GHEST_SHL_TBL rows whose Mashtrian_Cod equals moshtari, which the caller must set
' before showing, and returns the selected row's first column through returnNo with an OK result.
Imports System.Data.SqlClient

Namespace الماس
Public Class dlgCbnGhest
    Public moshtari As String
    Public returnNo As String
    Private Sub dlgCbnGhest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter("select * from GHEST_SHL_TBL where Mashtrian_Cod = @Cod", DBYear)
        da.SelectCommand.Parameters.AddWithValue("@Cod", moshtari)
        da.Fill(dt)
        grd.DataSource = dt
        ' With no matching rows, OK stays disabled, so returnNo remains unset.
        If dt.Rows.Count = 0 Then
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        returnNo = grd.CurrentItem(0)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
End Namespace
