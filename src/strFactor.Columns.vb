Namespace الماس
''' <summary>
''' The columns of an invoice row (dtFactor, filled from F2X&lt;id&gt;) that btnSave_Click sends to
''' mruInsertFactorItm.
''' </summary>
Partial Public Class strFactor
    ''' <summary>
    ''' Each value is the exact column name in dtFactor, so changing a value without changing the
    ''' column breaks the lookup.
    ''' </summary>
    Friend Const F_col_code As String = "code"
    Friend Const F_col_kala As String = "Kala_Name"
    Friend Const F_col_tedad As String = "TQ"
    Friend Const F_col_unit As String = "Vahed"
    Friend Const F_col_unitTitle As String = "VahedName"
    Friend Const F_col_uCaption As String = "VahedAsli"
    ''' <summary>
    ''' grdFactor_EnterKeyPressed writes Mab directly. It takes colMab's text, or colNum's text when
    ''' colMab is read-only.
    ''' </summary>
    Friend Const F_col_mab As String = "Mab"
    Friend Const F_col_zarib As String = "Meghdar"
    Friend Const F_col_priceF As String = "Mablagh"
    Friend Const F_col_total As String = "SumMabAddeKala"
    Friend Const F_col_tozih As String = "Tozihat"
    ''' <summary>
    ''' The constant names do not always echo their values. F_col_Modir, for example, names the
    ''' colnaghd column.
    ''' </summary>
    Friend Const F_col_Modir As String = "colnaghd"
    Friend Const F_col_serial As String = "serial"
    Friend Const F_col_porsant As String = "colName_Porsant"
    Friend Const F_col_masraf As String = "Masraf"
    Friend Const F_col_masraf2 As String = "Masraf2"
End Class
End Namespace
