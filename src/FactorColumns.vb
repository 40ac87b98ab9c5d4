Namespace الماس
''' <summary>
''' Names strFactor (strFactor.PriceAndAdjustments.vb) and انبار.dlgKAFactor use without a class name: the
''' columns of an invoice's rows (dtFactor) and of its additions and deductions (dtKA), as the
''' invoice tables and views of the year database give them (F2X&lt;id&gt;, F2&lt;id&gt;), and the
''' values written into them.
''' </summary>
Public Module FactorColumns
    ' dtFactor: goods code, price, profit percent, row totals
    Public Const C_Code As String = "code"
    Public Const C_Mab As String = "Mab"
    Public Const C_Sood As String = "colName_Porsant"
    ''' <summary>The text of an empty amount cell.</summary>
    Public Const C_InitFloatValue As String = "0"
    ' the three measures of a row (tool length, length, width) and its count; Tol and Arz are
    ' also the row's lowest and highest allowed price
    Public Const C_Vahed3 As String = "Abzar"
    Public Const C_Tol As String = "Tol"
    Public Const C_Arze As String = "Arz"
    Public Const C_K_Vahed As String = "Tdad"
    ' quantity, packages, units in a package, weight of one unit
    Public Const C_Count As String = "TQ"
    Public Const C_CountC As String = "numKoli"
    Public Const C_Tabdil As String = "Meghdar"
    Public Const C_Vazn As String = "Vazn"
    ' the row's discounts and surcharges, cleared when its price is refused
    Public Const C_DiscAllC1up As String = "Ezafe_Forosh_Kol"
    Public Const C_DiscAllC2up As String = "Kasr_Forosh_Kol"
    Public Const C_DiscAllC1down As String = "PrKharidKalaTakhfif"
    Public Const C_DiscAllC2down As String = "PrForoshKalaTakhfif"
    Public Const C_DiscRowC1up As String = "Ezafat"
    Public Const C_DiscRowC2up As String = "Kasr"

    ' dtKA: the kind of a row (deduction or addition) and the two kinds
    Public Const C_MaxF As String = "F_Kind"
    Public Const C_Katu As Integer = 1
    Public Const C_Eza As Integer = 2
    ' dtKA: title, detail account, posting flag, fixed amount and amount of a row
    Public Const ColKAName As String = "@desc"
    Public Const C_Date As String = "@tafID"
    Public Const C_TimeBegin As String = "Fi_Nasb"
    Public Const C_TimeFinish As String = "KAT_Cnt"
    Public Const C_Master As String = "mablagh"

    ''' <summary>A tool length of none: the size is length × width × count.</summary>
    Public Const N_Abzar As String = "0"
    ''' <summary>An empty amount or unit title.</summary>
    Public Const cEmpty As String = "0"
End Module
End Namespace
