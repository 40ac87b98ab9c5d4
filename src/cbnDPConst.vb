Namespace الماس
''' <summary>
''' Names cbnDP uses without a class: the columns of a receipt/payment line (daryaft_nghd_bank, in
''' the grid's table) that btnSave_Click hands to spc_PaymentItem_InsertP, the line kinds, and two
''' messages.
''' </summary>
Public Module cbnDPConst
    Public Const Vahed As String = "KSTNo"
    Public Const mbKol As String = "Type"
    Public Const SanadItem As String = "SanadItem"
    Public Const cl_gr_ts As String = "comment"
    Public Const Mablagh As String = "Mablagh"
    Public Const TOTAL_REC As String = "NoCheck"
    Public Const _Tag As String = "ArzBed"
    Public Const dch As String = "AccArzID"
    Public Const tashim As String = "KindChkRow"
    Public Const chooz As String = "kindCheck"
    ''' <summary>Type of a cash line (colKindDP "نقدي"); other lines are bank transfers.</summary>
    Public Const NO_LETTER As Integer = 0
    ''' <summary>Kind of a paperless (bank transfer) line, whose tracking code is in NoPaperPays.</summary>
    Public Const PAY_NoPaper As String = "1"
    Public Const DuplicateCode As String = ".شماره برگه تکراری است"
    Public Const فاقد_اعتباری_برای_اضافه As String = "!شما اجازه افزودن برگه جدید را ندارید"
End Module
End Namespace
