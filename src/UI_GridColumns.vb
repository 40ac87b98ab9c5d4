Namespace الماس
''' <summary>
''' Names of the columns misPrsnKalaPriod.SetDataTable adds to its ledger table before the ledger
''' query fills it: the columns of that query's rows (dbo.misPrsnPriod, dbo.misKalaPriod, the view
''' Tbl_Hesab in 10-mis.sql) that the screen reads or overwrites with text. Fill puts each result
''' column into the table's column of the same name, so these hold text; the screen's grid finds
''' them by the designer's MappingName (case does not matter).
''' </summary>
Public Class UI_GridColumns
    Public Const date_ As String = "tarikh"
    Public Const no As String = "shFact"
    Public Const sharh As String = "prnSharh"
    ''' <summary>The amount of the row (person and account), the goods' name (goods).</summary>
    Public Const total As String = "Kala"
    Public Const mande As String = "Mande"
    Public Const bed As String = "Bed"
    Public Const bes As String = "Bes"
    ''' <summary>The running balance, as the screen writes it.</summary>
    Public Const mande2 As String = "CbtBedehkar"
    ''' <summary>The side of the running balance, as the screen writes it.</summary>
    Public Const isbed As String = "C7"
    ''' <summary>The row number, as the screen writes it.</summary>
    Public Const created As String = "C6"
    Public Const kind As String = "nou"
    Public Const srl As String = "F_F"
    Public Const code As String = "RefKala"
    Public Const nkala As String = "NameKala"
    Public Const ncode As String = "CbtKala"
    Public Const unit As String = "Vahed"
    Public Const price As String = "Price"
    Public Const date2 As String = "Date"
    Public Const codetafzili As String = "HsbCollectionId"
End Class
End Namespace
