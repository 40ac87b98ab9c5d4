Namespace الماس
''' <summary>
''' The kind codes an invoice is stored under (strFactor's fKind), as the ledger rows of
''' misPrsnKalaPriod carry them in their Factor column.
''' </summary>
Public Enum enuFactorKind
    KharidKala = 1
    RasidEnteghali = 2
    TadilEzafe = 3
    GhabzBargasht = 4
    VorodTolid = 5
    MarjoForosh = 6
    ForoshKala = 10
    HavaleEnteghal = 11
    TadilKasr = 12
    HavaleMasraf = 13
    MarjoKharid = 14
    ForoshAmani = 15
    PishFactor = 20
    SefareshKharid = 21
End Enum
End Namespace
