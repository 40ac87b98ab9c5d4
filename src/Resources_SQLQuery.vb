Namespace الماس
''' <summary>
''' SQL texts of accSanad's save and edit (accSanad.SaveEditNavigation.vb). Each ends where the code appends a
''' number. After a voucher is saved, its kind is recorded with sp_SanadJournal (10-accSanad.sql):
''' a new voucher N, a daily voucher R, the opening voucher Y, the closing voucher B, a voucher of
''' an archive year O; the opening and closing vouchers also go into the fiscal year's row of
''' BaseDB.dbo.TBL_DaftarInfo (Y_FirstSanad, Y_LastSanad), which the program reads at log-in.
''' </summary>
Public NotInheritable Class Resources_SQLQuery
    ''' <summary>Read by btnEdit_Click: column 0 the voucher is attached to another, column 1 its kind.</summary>
    Public Const SelFlgWFK_Sanad As String = "SELECT Attached, Kind FROM Sanad WHERE NSanad = "
    ''' <summary>
    ''' Option A_AddChek (Prn_Msg, off): the voucher's cheques into the year's cheque list. A saved
    ''' line keeps no cheque (sp_insertItem1 takes none), so the procedure named is not written.
    ''' </summary>
    Public Const AddNewChekInCurrentYear As String = "EXEC sp_AddChekSanad @NSanad = "
    Public Const AddNewRecordInJournalY As String = "EXEC sp_SanadJournal @Kind = 'Y', @NSanad = "
    Public Const AddNewRecordInJournalP As String = "EXEC sp_SanadJournal @Kind = 'B', @NSanad = "
    Public Const AddNewRecordInJournalO As String = "EXEC sp_SanadJournal @Kind = 'O', @NSanad = "
    Public Const AndYearMali As String = ", @YearMali = "
    Public Const AndDaftarCode As String = ", @DaftarCode = "
    Public Const SanadOldCodeEq As String = ", @SanadOldCode = "
    Public Const AddNewRecord_SanadRuzaneh_DFT As String = "EXEC sp_SanadJournal @Kind = 'R', @NSanad = "
    Public Const AddNewRecord_Sanad_DFT As String = "EXEC sp_SanadJournal @Kind = 'N', @NSanad = "
End Class
End Namespace
