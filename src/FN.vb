Namespace الماس
''' <summary>
''' Names accSanad hands to its designer commands (cmdInsHdr sp_InsHdrSanad, cmdEditHdr sp_EditHdr,
''' cmdInsITM sp_insertItem1, cmdDelITM sp_DelItem, cmdSetEditSanad sp_SetEditSanad): each is the
''' name of a parameter the designer declares there. The line command reads its values from the
''' voucher line of the same name (dtSanad), which is also the grid's column: account code
''' (N_HesabCode), description (the X_Sharh column, sent as X_Sharh), debit (M_Bed), credit (M_Bes).
''' The rest name line columns only: M_ArzBed the currency amount of the line (btnArz writes it as
''' "bed"), and the three that btnDelChk clears with the line's cheque (مالی.accCheck's number,
''' account and date).
''' </summary>
Public NotInheritable Class FN
    ''' <summary>Voucher number (all five commands).</summary>
    Public Const N_SanadShomare As String = "شماره_گزارش"
    ''' <summary>Record number of the voucher shown in lblNo (sp_EditHdr).</summary>
    Public Const N_ID As String = "دسترسی_ثبت_سند"
    ''' <summary>Voucher date yyyy/mm/dd (sp_InsHdrSanad, sp_EditHdr).</summary>
    Public Const S_Date As String = "unitcode"
    ''' <summary>Centre of the user (sp_InsHdrSanad, sp_EditHdr).</summary>
    Public Const MarkazCode As String = "Status"
    ''' <summary>User (sp_InsHdrSanad, sp_EditHdr, sp_SetEditSanad).</summary>
    Public Const U_ID As String = "شماره_سند"

    ''' <summary>Line number (sp_insertItem1).</summary>
    Public Const N_Radif As String = "شماره_سند"
    ''' <summary>Account code of the line, the grid's colCode (sp_insertItem1).</summary>
    Public Const N_HesabCode As String = "شماره_کدحساب"
    ''' <summary>Tafsili (detail) account of the line (sp_insertItem1).</summary>
    Public Const N_ShenaseTafzili As String = "شماره_وابسته"
    ''' <summary>Debit, the grid's colBed (sp_insertItem1).</summary>
    Public Const M_Bed As String = "بدهکار_کل"
    ''' <summary>Credit, the grid's colBes (sp_insertItem1).</summary>
    Public Const M_Bes As String = "بستانکار_کل"
    ''' <summary>Currency amount of a debit line (sp_insertItem1).</summary>
    Public Const X_Arz As String = "بدهکار_ارز"
    ''' <summary>Currency amount of a credit line (sp_insertItem1).</summary>
    Public Const X_ArzBes As String = "بستانکار_ارز"
    ''' <summary>Description of the line's part, from the X_SharhJozeFa column (sp_insertItem1).</summary>
    Public Const X_SharhJozeFa As String = "شرایط_سند"
    ''' <summary>Description of the line, from the X_Sharh column, the grid's colShrh (sp_insertItem1).</summary>
    Public Const X_Sharh As String = "شرح"

    ''' <summary>Currency amount of the line (column; written by btnArz_Click as "bed").</summary>
    Public Const M_ArzBed As String = "bed"
    ''' <summary>Cheque number of the line (column; written by frmCheck).</summary>
    Public Const N_ShenaseTafzili_DFT As String = "ACC_CHK"
    ''' <summary>Cheque account of the line (column; written by frmCheck).</summary>
    Public Const X_ShenaseTafziliDFT As String = "ACC_CHKH"
    ''' <summary>Cheque date of the line (column; written by frmCheck).</summary>
    Public Const X_ShenaseTafzili As String = "ACC_DATECHK"
End Class
End Namespace
