Namespace الماس
''' <summary>
''' Parameter names of cbnDP's designer commands, as cbnDP.btnSave_Click sets them: the header
''' commands spc_Payment_InsertP / spc_Payment_UpdateP (P01 number, P02 date, P03 centre, P04 user,
''' P05 kind, P37 customer, P38 voucher, P39 currency flag, P08 sum), the line command
''' spc_PaymentItem_InsertP (P07 document, P05 kind, P11 account, P14 cheque flag, P09 voucher item,
''' P10 description, P08 amount, P13 cheque number, P28 currency amount, P29 original amount,
''' P12 line kind, P15 cheque state, P36 customer account) and spc_PaymentItem_DeleteP (P01, P06).
''' </summary>
Public NotInheritable Class DBParameter
    Public Const P01 As String = "@PayInvoice_ID"
    Public Const P02 As String = "@invoice_date"
    Public Const P03 As String = "@Invoice_number"
    Public Const P04 As String = "@BankAcc_ACCOUNT"
    Public Const P05 As String = "@InvoiceType_Symbol"
    Public Const P06 As String = "@InvoiceType_Symbol"
    Public Const P07 As String = "@DP_ID"
    Public Const P08 As String = "@PAYMENT"
    Public Const P09 As String = "@DET_ID"
    Public Const P10 As String = "@DetailName"
    Public Const P11 As String = "@AccountComp"
    Public Const P12 As String = "@BankAcc_ACCOUNTKind"
    Public Const P13 As String = "@DURATION"
    Public Const P14 As String = "@IsCheck"
    Public Const P15 As String = "@AccountCompKind"
    Public Const P28 As String = "@Value"
    Public Const P29 As String = "@Payment_OriginalValue"
    Public Const P36 As String = "@PayInvoiceType_Symbol"
    Public Const P37 As String = "@BankAcc_DETAIL_ID"
    Public Const P38 As String = "@ContactPerson_ID"
    Public Const P39 As String = "@LOCK"
End Class
End Namespace
