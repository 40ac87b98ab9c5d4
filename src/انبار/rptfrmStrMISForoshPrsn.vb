Namespace الماس.انبار
''' <summary>
''' Dialog shown by clsOpenSTR; RptName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class rptfrmStrMISForoshPrsn
    Inherits System.Windows.Forms.Form

    Public Enum RptName
        FactoeHayeSadereh
    End Enum

    Public Sub New(ByVal rpt As RptName)
        Me.Text = "فاکتورهای صادره"
    End Sub

End Class
End Namespace
