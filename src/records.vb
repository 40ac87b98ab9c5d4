Namespace الماس
''' <summary>
''' Texts the cheque-operation screen shows and the reservation prefix it releases its numbers under.
''' </summary>
Public Class records
    ''' <summary>Printing refused: the user has no list right.</summary>
    Public Const NoAccess As String = clsMessages.NotAllow_LIST
    ''' <summary>Asked when the screen closes with unsaved cheques.</summary>
    Public Const SaveDocument As String = clsMessages.QUS_SAVE
    ''' <summary>Prefix of the number reservation, followed by the two-digit kind (sanad_dp04).</summary>
    Public Const NoSanad As String = "sanad_dp"
End Class
End Namespace
