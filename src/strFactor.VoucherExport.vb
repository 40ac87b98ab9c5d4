Imports Class_Library.Functions
Imports Class_Library.MessageBox
Namespace الماس
Partial Public Class strFactor
    Inherits clsForm
    ''' <summary>
    ''' Builds and posts a voucher for the current invoice inside one DBYear transaction.
    ''' cmdExportSanad reserves the voucher and row numbers, and SP_GetSanadCalc supplies the
    ''' accounts. Every debit and credit pair is then joined into one SQL batch, and the
    ''' SanadSarbarg header is updated before the commit. Each InsertInto call writes two rows, so
    ''' RowNO moves forward by 2 for every pair after the first.
    ''' </summary>
    Private Sub btnSanad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSanad.Click
        Dim strMaliatArzeshAfzoode, strAvarez, strKosorat As String
        Dim dr As DataRow
        Dim SanadKala, SanadEtebar, SanadMoeen As String
        If IsClosedYear() Then
            Exit Sub
        End If
        ' When the credit check on the second account fails, setting 30612 decides the outcome. If
        ' it is on, the export is blocked outright. Otherwise the user is asked, and only Cancel
        ' stops the export; Yes and No both continue.
        If Not CheckControlHadeEtebar(CStr(txtAcc2.Tag), txtDate.Text) Then
            If Prn_Msg.rowStr(30612) Then
                ShowMessage(30626)
                txtAcc2.Focus()
                Exit Sub
            Else
                If ShowMessage(30720, MessageDlgType.YesNoCancel) = Windows.Forms.DialogResult.Cancel Then
                    txtAcc2.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' Only the kinds listed here go on to the export. Every other kind leaves without a
        ' message.
        Select Case Factor
            Case FactorKinds.KharidKala, FactorKinds.MarjoForosh, FactorKinds.ForoshKala, FactorKinds.MarjoKharid, FactorKinds.HavaleAnbar, FactorKinds.ForoshAmani, FactorKinds.TadilEzafe, FactorKinds.RasidAnbar, FactorKinds.TadilKasr
            Case Else
                Exit Sub
        End Select
        ' HavaleAnbar and RasidAnbar stop when the total label shows Lang(2548). The other kinds
        ' stop instead if IsZeroMab finds any line whose Mab is empty or "0".
        If lblMab.Text = Lang(2548) AndAlso (Factor = FactorKinds.HavaleAnbar Or Factor = FactorKinds.RasidAnbar) Then
            Exit Sub
        End If
        If Not (Factor = FactorKinds.HavaleAnbar Or Factor = FactorKinds.RasidAnbar) AndAlso IsZeroMab() Then
            Exit Sub
        End If

        If IsClosedYear() Then
            Exit Sub
        End If
        ' The adapter below and both commands are enlisted in the same transaction. SqlClient
        ' refuses to run a command on a connection with a pending local transaction unless the
        ' command carries that transaction.
        Dim dcmd As New SqlClient.SqlCommand("", DBYear)
        Dim dt_temp As New DataSet
        Dim dbTran = DBYear.BeginTransaction
        cmdExportSanad.Connection = DBYear
        cmdExportSanad.Transaction = dbTran
        dcmd.Transaction = dbTran
        Try
            Dim SanadNo, RowNO As Integer
            With cmdExportSanad
                .Parameters("@FactorKind").Value = F_Factor
                .Parameters("@Acc1").Value = txtAcc1.Text
                .Parameters("@Date").Value = txtDate.Text
                .Parameters("@Markaz").Value = txtMarkaz.Tag
                .Parameters("@UserID").Value = sysLogin.UserID
                .Parameters("@NOB").Value = Prn_Msg.rowAcc(20530)
                .ExecuteNonQuery()
                ' Parameter 0 returns the voucher number with a four-digit row number appended, so
                ' "1230001" gives SanadNo 123 and RowNO 1. A value shorter than five characters
                ' makes the parsing fail.
                Dim allno As String = .Parameters(0).Value
                SanadNo = CInt(allno.Substring(0, allno.Length - 4))
                RowNO = CInt(allno.Substring(allno.Length - 4, 4))
            End With
            Dim sAnbar, sTadil, sTadilE, sTadilK As String
            ' Each pair decides which value is passed to SP_GetSanadCalc. ForoshKala, ForoshAmani,
            ' MarjoForosh and HavaleAnbar take the first value of each pair; all other kinds take
            ' the second.
            sAnbar = CStr(IIf(Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.ForoshAmani Or Factor = FactorKinds.MarjoForosh Or Factor = FactorKinds.HavaleAnbar, 32026, 32054))
            sTadil = CStr(IIf(Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.ForoshAmani Or Factor = FactorKinds.MarjoForosh Or Factor = FactorKinds.HavaleAnbar, 32082, 32110))
            sTadilK = CStr(IIf(Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.ForoshAmani Or Factor = FactorKinds.MarjoForosh Or Factor = FactorKinds.HavaleAnbar, 32138, 32194))
            sTadilE = CStr(IIf(Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.ForoshAmani Or Factor = FactorKinds.MarjoForosh Or Factor = FactorKinds.HavaleAnbar, 32250, 32308))
            ' Only the account goes in as a parameter; fKind and the four values are written into
            ' the command text. Five result sets are read: accounts in table 0, description
            ' settings in 1, and the strKosorat, strAvarez and strMaliatArzeshAfzoode accounts in
            ' 2, 3 and 4.
            Dim adp As New SqlClient.SqlDataAdapter("EXEC SP_GetSanadCalc @Acc1" & _
                                                    ", " & fKind & _
                                                    ",'" & sAnbar & _
                                                    "','" & sTadil & _
                                                    "','" & sTadilK & _
                                                    "','" & sTadilE & "'", DBYear)
            adp.SelectCommand.Parameters.AddWithValue("@Acc1", txtAcc1.Text)
            adp.SelectCommand.Transaction = dbTran
            adp.Fill(dt_temp)
            ' Table 0 must return at least one row, because its first row supplies SanadKala,
            ' SanadMoeen and SanadEtebar.
            dr = dt_temp.Tables(0).Rows(0)
            ' fKind 15 and 2 read fixed columns. Any other kind reads the column named "CLC" plus
            ' the number, so fKind 4 reads CLC4.
            If fKind = 15 Then
                SanadKala = dr(32846).ToString
            ElseIf fKind = 2 Then
                SanadKala = dr(32864).ToString
            Else
                SanadKala = dr("CLC" & fKind).ToString
            End If
            SanadMoeen = dr(32882).ToString
            SanadEtebar = dr(28104).ToString
            ' A missing table 2, or a missing row in it, throws here. The export is dropped only
            ' when the percentage deduction is active and lblKosorat is above zero; otherwise
            ' strKosorat stays unset and the export goes on.
            Try
                strKosorat = dt_temp.Tables(2).Rows(0)(0).ToString
            Catch ex As Exception
                If chkDarsad.Checked And chkDarsad.Visible And CDbl(lblKosorat.Text) > 0 Then
                    If Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.ForoshAmani Or Factor = FactorKinds.MarjoKharid Or Factor = FactorKinds.HavaleAnbar Then
                        ShowMessage(32900)
                    Else
                        ShowMessage(33108)
                    End If
                    dbTran.Rollback()
                    dbTran.Dispose()
                    Exit Sub
                End If
            End Try
            ' Both reads share one Try, so if table 3 fails the VAT account is never read. In the
            ' Catch, an unset string compares equal to "" in Visual Basic, so each check stops the
            ' export unless its amount label shows Lang(2548). A value read without an exception,
            ' even an empty one, is not checked.
            Try
                strAvarez = dt_temp.Tables(3).Rows(0)(0).ToString
                strMaliatArzeshAfzoode = dt_temp.Tables(4).Rows(0)(0).ToString
            Catch ex As Exception
                If strAvarez = "" And Not lblAvarez.Text = Lang(2548) Then
                    ShowMessage(33316)
                    dbTran.Rollback()
                    dbTran.Dispose()
                    Exit Sub
                End If
                If strMaliatArzeshAfzoode = "" And Not lblMaliat.Text = Lang(2548) Then
                    ShowMessage(33542)
                    dbTran.Rollback()
                    dbTran.Dispose()
                    Exit Sub
                End If
            End Try
            '=====================================================================================
            '=====================================commands=`======================================
            '=====================================================================================
            Dim Shrh_Kala As String = WriteShrh(dt_temp.Tables(1).Select("LoghzeshFarsi=''"))
            Dim Shrh_Etebar As String = WriteShrh(dt_temp.Tables(1).Select("LoghzeshFarsi<>''"))

            '===================================INSERTS
            With dcmd
                ' Each case writes the main pair. ForoshKala, ForoshAmani, HavaleAnbar and
                ' MarjoKharid debit the second account and credit SanadKala. MarjoForosh,
                ' KharidKala and RasidAnbar reverse this, because swapping the two account
                ' arguments flips the entry.
                Select Case Factor
                    Case FactorKinds.ForoshKala
                        .CommandText = InsertInto(SanadNo, RowNO, txtAcc2.Tag, SanadKala, Shrh_Kala, lblMab.Text)
                        If txtPorsant.Text <> "" And txtPorsantMab.Text <> Lang(2548) Then
                            ' The main pair used RowNO and RowNO + 1, so the next pair starts two
                            ' rows later. With RowNO 1, the commission rows become 3 and 4.
                            RowNO += 2
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, SanadMoeen, txtPorsant.Tag, Shrh_Etebar, Money2Float(txtPorsantMab.Text))
                        End If
                    Case FactorKinds.HavaleAnbar
                        .CommandText = InsertInto(SanadNo, RowNO, txtAcc2.Tag, SanadKala, Shrh_Kala, lblMab.Text)
                        If txtPorsant.Text <> "" And txtPorsantMab.Text <> Lang(2548) Then
                            RowNO += 2
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, SanadMoeen, txtPorsant.Tag, Shrh_Etebar, Money2Float(txtPorsantMab.Text))
                        End If
                    Case FactorKinds.ForoshAmani
                        .CommandText = InsertInto(SanadNo, RowNO, txtAcc2.Tag, SanadKala, Shrh_Kala, lblMab.Text)
                        If txtPorsant.Text <> "" And txtPorsantMab.Text <> Lang(2548) Then
                            RowNO += 2
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, SanadMoeen, txtPorsant.Tag, Shrh_Etebar, Money2Float(txtPorsantMab.Text))
                        End If
                    Case FactorKinds.MarjoForosh
                        .CommandText = InsertInto(SanadNo, RowNO, SanadKala, txtAcc2.Tag, Shrh_Kala, lblMab.Text)
                        If txtPorsant.Text <> "" And txtPorsantMab.Text <> Lang(2548) Then
                            RowNO += 2
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, txtPorsant.Tag, SanadMoeen, Shrh_Etebar, Money2Float(txtPorsantMab.Text))
                        End If
                    Case FactorKinds.KharidKala
                        .CommandText = InsertInto(SanadNo, RowNO, SanadKala, txtAcc2.Tag, Shrh_Kala, lblMab.Text)
                    Case FactorKinds.RasidAnbar
                        .CommandText = InsertInto(SanadNo, RowNO, SanadKala, txtAcc2.Tag, Shrh_Kala, lblMab.Text)
                    Case FactorKinds.MarjoKharid
                        .CommandText = InsertInto(SanadNo, RowNO, txtAcc2.Tag, SanadKala, Shrh_Kala, lblMab.Text)
                    Case FactorKinds.RasidEnteghali
                        .CommandText = InsertInto(SanadNo, RowNO, txtAcc2.Tag, SanadKala, Shrh_Kala, lblMabKol.Text)
                    Case FactorKinds.TadilEzafe
                        ' The two Tadil kinds use SanadEtebar and the overall total in lblMabKol.
                        ' TadilEzafe debits SanadKala, and TadilKasr credits it.
                        .CommandText = InsertInto(SanadNo, RowNO, SanadKala, SanadEtebar, Shrh_Kala, lblMabKol.Text)
                    Case FactorKinds.TadilKasr
                        .CommandText = InsertInto(SanadNo, RowNO, SanadEtebar, SanadKala, Shrh_Kala, lblMabKol.Text)
                End Select
                Dim Shrh_Temp As String
                ' Each addition row becomes one pair. For kinds not named in the inner Select,
                ' such as TadilEzafe and TadilKasr, RowNO still moves forward but nothing is
                ' appended.
                For Each dr In dtKA.Select("Fi_Nasb=1")
                    Shrh_Temp = Trim(dr("KAT_Name")) & " " & Shrh_Kala
                    If Shrh_Temp.Length > 250 Then
                        Shrh_Temp = Shrh_Temp.Substring(0, 247) & "..."
                    End If
                    RowNO += 2
                    Select Case Factor
                        Case FactorKinds.ForoshKala, FactorKinds.MarjoKharid, FactorKinds.ForoshAmani, FactorKinds.HavaleAnbar
                            ' A positive KAT_Cnt is used as a fixed amount. Otherwise KAT_Arz is
                            ' taken as a percent of lblMab and rounded up, so 9 percent of
                            ' 1,000,050 gives 90004.5 and posts 90005.
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, txtAcc2.Tag, dr("KAT_AccHesab"), Shrh_Temp, CStr(IIf(dr("KAT_Cnt") > 0, dr("KAT_Cnt"), Math.Ceiling(dr("KAT_Arz") * Money2Float(lblMab.Text) / 100))))
                        Case FactorKinds.KharidKala, FactorKinds.MarjoForosh, FactorKinds.RasidAnbar
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, dr("KAT_AccHesab"), txtAcc2.Tag, Shrh_Temp, CStr(IIf(dr("KAT_Cnt") > 0, dr("KAT_Cnt"), Math.Ceiling(dr("KAT_Arz") * Money2Float(lblMab.Text) / 100))))
                    End Select
                Next
                ' With the percentage deduction on, one pair posts the whole of lblKosorat against
                ' strKosorat. Otherwise a positive lblKosorat produces one pair for each dtKA row
                ' whose KAT_AccKosorat is above zero, each priced like the additions.
                If chkDarsad.Checked And chkDarsad.Visible And CDbl(lblKosorat.Text) > 0 Then
                    Shrh_Temp = Lang(33820) & Shrh_Kala
                    If Shrh_Temp.Length > 250 Then
                        Shrh_Temp = Shrh_Temp.Substring(0, 247) & "..."
                    End If
                    RowNO += 2
                    Select Case Factor
                        Case FactorKinds.ForoshKala, FactorKinds.MarjoKharid, FactorKinds.ForoshAmani, FactorKinds.HavaleAnbar
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, strKosorat, txtAcc2.Tag, Shrh_Temp, Money2Float(lblKosorat.Text))
                        Case FactorKinds.KharidKala, FactorKinds.MarjoForosh, FactorKinds.RasidAnbar
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, txtAcc2.Tag, strKosorat, Shrh_Temp, Money2Float(lblKosorat.Text))
                    End Select
                ElseIf CDbl(lblKosorat.Text) > 0 Then
                    For Each dr In dtKA.Select("KAT_AccKosorat>0")
                        Shrh_Temp = Trim(dr("KAT_Name")) & " " & Shrh_Kala
                        If Shrh_Temp.Length > 250 Then
                            Shrh_Temp = Shrh_Temp.Substring(0, 247) & "..."
                        End If
                        RowNO += 2
                        Select Case Factor
                            Case FactorKinds.ForoshKala, FactorKinds.MarjoKharid, FactorKinds.ForoshAmani, FactorKinds.HavaleAnbar
                                .CommandText &= Lang(33812) & _
                                    InsertInto(SanadNo, RowNO, dr("KAT_AccHesab"), txtAcc2.Tag, Shrh_Temp, CStr(IIf(dr("KAT_Cnt") > 0, dr("KAT_Cnt"), Math.Ceiling(dr("KAT_Arz") * Money2Float(lblMab.Text) / 100))))
                            Case FactorKinds.KharidKala, FactorKinds.MarjoForosh, FactorKinds.RasidAnbar
                                .CommandText &= Lang(33812) & _
                                    InsertInto(SanadNo, RowNO, txtAcc2.Tag, dr("KAT_AccHesab"), Shrh_Temp, CStr(IIf(dr("KAT_Cnt") > 0, dr("KAT_Cnt"), Math.Ceiling(dr("KAT_Arz") * Money2Float(lblMab.Text) / 100))))
                        End Select

                    Next
                End If
                ' The strAvarez and VAT pairs are written unless their labels show Lang(2548). The
                ' sales-side kinds debit the second account and credit the tax account; the
                ' purchase-side kinds do the reverse.
                If Not lblAvarez.Text = Lang(2548) Then
                    Shrh_Temp = Lang(33856) & Shrh_Kala
                    If Shrh_Temp.Length > 250 Then
                        Shrh_Temp = Shrh_Temp.Substring(0, 247) & "..."
                    End If
                    RowNO += 2
                    Select Case Factor
                        Case FactorKinds.ForoshKala, FactorKinds.MarjoKharid, FactorKinds.ForoshAmani, FactorKinds.HavaleAnbar
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, txtAcc2.Tag, strAvarez, Shrh_Temp, Money2Float(lblAvarez.Text))
                        Case FactorKinds.KharidKala, FactorKinds.MarjoForosh, FactorKinds.RasidAnbar
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, strAvarez, txtAcc2.Tag, Shrh_Temp, Money2Float(lblAvarez.Text))
                    End Select
                End If
                If Not lblMaliat.Text = Lang(2548) Then
                    Shrh_Temp = Lang(33900) & Shrh_Kala
                    If Shrh_Temp.Length > 250 Then
                        Shrh_Temp = Shrh_Temp.Substring(0, 247) & "..."
                    End If
                    RowNO += 2
                    Select Case Factor
                        Case FactorKinds.ForoshKala, FactorKinds.MarjoKharid, FactorKinds.ForoshAmani, FactorKinds.HavaleAnbar
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, txtAcc2.Tag, strMaliatArzeshAfzoode, Shrh_Temp, Money2Float(lblMaliat.Text))
                        Case FactorKinds.KharidKala, FactorKinds.MarjoForosh, FactorKinds.RasidAnbar
                            .CommandText &= Lang(33812) & _
                                InsertInto(SanadNo, RowNO, strMaliatArzeshAfzoode, txtAcc2.Tag, Shrh_Temp, Money2Float(lblMaliat.Text))
                    End Select
                End If
                ' All inserts run as one batch. A failure anywhere raises a SqlException before
                ' the header update, and the Catch rolls everything back.
                .ExecuteNonQuery()
                '====================================UPDATES
                .CommandText = "Update SanadSarbarg SET SSR_No=" & SanadNo & ",SSR_Num=@SSRNum" & ", SSR_Factor=" & fKind
                .Parameters.AddWithValue("@SSRNum", txtNo.Text)
                ' Lang(34040) followed by the voucher number is appended once, at the first line
                ' whose cheque number is neither empty nor Lang(2548). Exit For keeps it from
                ' being repeated.
                For Each dr In dtFactor.Rows
                    If dr("chekNo").ToString <> "" And dr("chekNo").ToString <> Lang(2548) Then
                        .CommandText &= Lang(34040) & SanadNo
                        Exit For
                    End If
                Next
                .ExecuteNonQuery()
                ' The commit comes only after both batches succeed, so a failed header update also
                ' discards the inserted rows.
                dbTran.Commit()
            End With
            ' Only after the commit is the voucher number shown in a balloon and in txtSanad, and
            ' only then are btnSanad and lblSpace hidden.
            frmMain.NotifyIcon1.ShowBalloonTip(50, Lang(34138), Lang(34152) & SanadNo & Lang(34210), ToolTipIcon.Info)
            txtSanad.Text = SanadNo
            btnSanad.Visible = False
            lblSpace.Visible = False
        Catch SqlE As SqlClient.SqlException
            ' Error 547 is SQL Server's constraint conflict and gets its own message. Any other
            ' SQL error shows its number and text.
            If SqlE.Number = 547 Then
                ShowMessage(34228)
            Else
                ShowMessage(SqlE.Number & " :  " & SqlE.Message)
            End If
            dbTran.Rollback()
        Finally
            ' Finally disposes the transaction on every path, including each early Exit Sub inside
            ' the Try. It also runs for non-SQL exceptions, which this Catch does not handle and
            ' which leave the method. Disposing an uncommitted SqlTransaction rolls it back.
            dbTran.Dispose()
        End Try


    End Sub
End Class
End Namespace
