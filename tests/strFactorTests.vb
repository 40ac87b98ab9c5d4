Imports System.Data.SqlClient

Namespace الماس.Tests
    ''' <summary>
    ''' Invoices and warehouse documents (strFactor) cannot be built: the form's row table is named
    ''' by a hidden string (strFactor.vb: New DataTable(LoadRes(13484))), and a grid refuses a table
    ''' with no name. What of these documents runs without the form is its goods picker.
    ''' </summary>
    Public Class strFactorTests
        Private Shared Function Find(ByVal f As Control, ByVal name As String) As Control
            Return f.Controls.Find(name, True)(0)
        End Function

        ''' <summary>
        ''' The goods picker (dlgStrMenuKala) as the goods ledger opens it (misPrsnKalaPriod, goods mode:
        ''' the code box's drop-down button): it drops down under the box and lists the goods, with the
        ''' blank row it adds (its Load reads the goods groups as a second result); choosing a group
        ''' keeps that group's goods.
        ''' </summary>
        <Fact>
        Public Sub GoodsPickerListsTheGoods()
            UI.Run(Sub()
                       ProgramStart.Start()
                       Call New SqlCommand("INSERT INTO TGOROH (GCODE, GTITLE) VALUES (5, N'گروه 5')", clsGeneralModule.DBYear).ExecuteNonQuery()
                       Dim cmd As New SqlCommand("INSERT INTO Kala (Code, KCODE, KNAME, KFANI, KOMDE, CODEGROH) VALUES (@p0, @p0, @p1, N'F-209', 7000, 5)", clsGeneralModule.DBYear)
                       cmd.Parameters.AddWithValue("@p0", 209)
                       cmd.Parameters.AddWithValue("@p1", "کالای 209")
                       cmd.ExecuteNonQuery()
                       ProgramStart.OpenMenu(Enter.misKalaPerioD)
                       Dim ledger = ProgramStart.Main.ActiveMdiChild
                       Find(ledger, "cmbPrsn").Controls.OfType(Of Button)().First().PerformClick()
                       Dim popup = Application.OpenForms.OfType(Of Component_Library.Popup)().Single()
                       Dim picker = CType(popup.Controls(0), dlgStrMenuKala)
                       Dim goods = CType(CType(Find(picker, "grdKala"), DataGrid).DataSource, DataView)
                       Assert.Equal(1, goods.Table.Select("KCODE = 209 AND KNAME = 'کالای 209' AND KFANI = 'F-209'").Length)
                       Assert.Equal(1, goods.Table.Select("KCODE = 0 AND KNAME = ''").Length)
                       CType(Find(picker, "cmbGoroh"), ComboBox).SelectedIndex = 0
                       Assert.Equal(1, goods.Count)
                       Assert.Equal(209, CInt(goods(0)("KCODE")))
                       Assert.Equal(Nothing, picker.returnCode)
                       popup.Dispose()
                       ledger.Close()
                   End Sub)
        End Sub
    End Class
End Namespace
