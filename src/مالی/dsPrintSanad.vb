Namespace الماس.مالی
''' <summary>
''' The typed DataSet of the voucher prints. accChecksShow's designer only declares a field of
''' this type (DsPrintSanad1) and never fills it, so no tables are defined here.
''' </summary>
Public Class dsPrintSanad
    Inherits System.Data.DataSet
End Class
End Namespace
