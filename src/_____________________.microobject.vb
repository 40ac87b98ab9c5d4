' Handles a btnEdit click by closing this window; nothing else happens here.
Namespace الماس
Public Class Get_Hesab

#Region "متغیرهای عمومی"

#End Region
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Me.Close()
    End Sub
End Class
End Namespace
