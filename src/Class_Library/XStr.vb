Namespace Class_Library
''' <summary>
''' Names and texts of the accounting voucher (accSanad): the columns of its line table, the
''' table and column its numbering reads, and the titles and status texts its labels show.
''' </summary>
Public NotInheritable Class XStr

    Private Sub New()
    End Sub

#Region " Columns of the voucher lines (dtSanad) "

    ''' <summary>Row number 1..n, the grid's first column (colRecordNumber).</summary>
    Public Const Hesab As String = "RowIndex"
    ''' <summary>Account code, the grid's second column (colCode).</summary>
    Public Const HesabName As String = "AccCode"
    ''' <summary>Debit, the grid's colBed.</summary>
    Public Const Bed As String = "Bed"
    ''' <summary>Credit, the grid's colBes.</summary>
    Public Const Bes As String = "Bes"
    Public Const BedOld As String = "BedOld"
    Public Const BesOld As String = "BesOld"
    ''' <summary>Line description, the grid's colShrh.</summary>
    Public Const Shrh As String = "strActDesc"
    Public Const Check As String = "Check"
    ''' <summary>Debit amount as stored, summed into the voucher's debit total.</summary>
    Public Const BedAsli As String = "BedAsli"
    ''' <summary>Credit amount as stored, summed into the voucher's credit total.</summary>
    Public Const BesAsli As String = "BesAsli"
    Public Const BrgCode As String = "BrgCode"
    Public Const ArzHeader As String = "ArzHeader"
    Public Const Arz As String = "Arz"
    Public Const NText As String = "NText"
    Public Const NText1 As String = "NText1"
    Public Const NText2 As String = "NText2"
    Public Const NText3 As String = "NText3"
    Public Const Num As String = "Num"
    Public Const HesabTitle As String = "HesabTitle"
    Public Const CodeFromAcc30 As String = "CodeFromAcc30"
    Public Const CodeToAcc30 As String = "CodeToAcc30"

#End Region

#Region " Voucher numbering (clsGeneralModule.Max) "

    ''' <summary>The voucher number column of Sanad.</summary>
    Public Const OK As String = "NSanad"
    ''' <summary>The voucher table.</summary>
    Public Const NoExistSanad_Archive As String = "Sanad"
    ''' <summary>Reservation prefix of new voucher numbers; accSanad releases the same prefix.</summary>
    Public Const MaxNSanadUser As String = "EXECfn_ReservNumberSanad"
    ''' <summary>Name of the year databases, followed by year and daftar (archive year -3).</summary>
    Public Const MinNSanad As String = "Hesab"

#End Region

#Region " Status and titles "

    ''' <summary>Status tag of a temporary voucher (Sanad.Status 0), also a zero total.</summary>
    Public Const FalseStr As String = "0"
    ''' <summary>Status tag of a final voucher.</summary>
    Public Const TrueStr As String = "1"
    Public Const Movaghat As String = "موقت"
    Public Const Qatayee As String = "قطعی"

    Public Const NewSanad As String = "سند جدید"
    Public Const Sanad As String = "سند حذف شده شماره "
    Public Const EditSanad As String = "ویرایش سند افتتاحیه شماره "
    Public Const EditSanadN As String = "سند افتتاحیه شماره "
    Public Const InEditSanad As String = "ویرایش سند شماره "
    Public Const SanadNomaareEntekhab As String = "سند شماره "
    Public Const SanadSodor As String = "صدور سند روزانه"
    Public Const SanadArchive As String = "سند بایگانی سال "
    Public Const SanadNotMovaghat As String = "سند اختتامیه"
    Public Const EmptySanad As String = "سند افتتاحیه"

#End Region

End Class
End Namespace
