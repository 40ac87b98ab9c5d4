Namespace الماس
''' <summary>
''' Parameter names of the services document's (cbnKhadamat) designer commands and the SQL texts
''' its handlers complete with a number.
''' </summary>
Public Class clsDataBase
    ''' <summary>Parameters of cmdSetEditKhadamat (spr_cls_SetEditKhadamat): document, user.</summary>
    Public Class SetEditSanad
        Public Const Sel_No As String = "@Serial"
        Public Const Sel_UserID As String = "@DP"
    End Class
    ''' <summary>Parameters of cmdDelKhadamat (spr_cls_DelKhadamat): document, kind, user.</summary>
    Public Class DelSanad
        Public Const Sel_No As String = "@TSerial"
        Public Const Sel_Kind As String = "@Year"
        Public Const Sel_UserID As String = "@DP"
    End Class
    ''' <summary>Followed by a number: the next and the previous document (NULL when none).</summary>
    Public Const SelectNext As String = "SELECT MIN(Kh_No) FROM Khadamat WHERE Kh_No > "
    Public Const SelectBefore As String = "SELECT MAX(Kh_No) FROM Khadamat WHERE Kh_No < "
    ''' <summary>Followed by a number: how many documents have it.</summary>
    Public Const Exist_Khadamat As String = "SELECT COUNT(*) FROM Khadamat WHERE Kh_No = "
    ''' <summary>Followed by "receipt no,receipt kind,document no": links the receipt to the document.</summary>
    Public Const InsertKharidForoshKhadamat As String = "EXEC spr_cls_InsKharidForoshKhadamat "
    ''' <summary>
    ''' Reservation prefix released by ExitFromReserv, followed by the two-digit kind: the kind the
    ''' number was reserved under (Max(…, kind &amp; SetCode(kind, 2), …), kind 10).
    ''' </summary>
    Public Const SelectReserveUpdate As String = "10"
    Public Const UpdateReserv As String = "10"
End Class
End Namespace
