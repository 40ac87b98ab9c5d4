Namespace الماس.انبار
''' <summary>
''' Screen opened inside the main window by clsOpenSTR; frmName tells which menu entry opened it,
''' and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class strParamtrVorodi
    Inherits clsForm

    Public Enum frmName
        GrpKala
        GrpMoshtari
        Vahed
        Kala
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.GrpKala
                Me.Text = "گروه بندی کالا"
            Case frmName.GrpMoshtari
                Me.Text = "گروه بندی مشتری"
            Case frmName.Vahed
                Me.Text = "مشخصات واحد"
            Case frmName.Kala
                Me.Text = "مشخصات کالا"
        End Select
    End Sub

End Class
End Namespace
