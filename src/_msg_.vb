Namespace الماس
''' <summary>
''' Column of the store print settings (Prn_Msg.rowStr): print with the page heading.
''' </summary>
Public Class _msg_
    Public Const ChapBaHead As String = "ChapBaHead"
End Class
End Namespace
