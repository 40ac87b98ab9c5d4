Imports System.Data.SqlClient

Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm

    Private Sub btnSanad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSanad.Click
        ' A closed fiscal year stops the export before any transaction is opened.
        If IsClosedYear() Then Exit Sub

        Dim cmdTmp As New SqlCommand("", DBYear)
        ' One transaction covers the stored-procedure call and every statement sent through
        ' cmdTmp, so a failure at any step undoes the whole voucher.
        Dim MyTrans As SqlTransaction = DBYear.BeginTransaction
        cmdExportSanad.Connection = DBYear
        cmdExportSanad.Transaction = MyTrans
        cmdTmp.Transaction = MyTrans

        Try
            Dim SR As String
            Dim S_sanad As Integer
            Dim sanadNo As Integer
            With cmdExportSanad
                .Parameters("@P_No").Value = P_No
                .Parameters("@kind").Value = kind
                .Parameters("@tarikh").Value = txtDate.Text
                .Parameters("@Markaz").Value = txtMarkaz.Tag
                .Parameters("@UserID").Value = sysLogin.UserID
                .Parameters("@OpName").Value = Prn_Msg.rowAcc("PaktShode")
                .ExecuteNonQuery()
                ' Parameter 0 returns the voucher number and its first row number joined together,
                ' with the row in the last four characters. For example, "1230005" gives S_sanad
                ' 123 and sanadNo 5.
                SR = CType(cmdExportSanad.Parameters(0).Value, String)
                S_sanad = CType(SR.Substring(0, SR.Length - 4), Integer)
                sanadNo = CType(SR.Substring(SR.Length - 4, 4), Integer)
            End With

            Dim rows As DataRow
            Dim NBed As Short, NBes As Short
            Dim Shrh As String
            With cmdTmp
                For Each rows In dtNghdBnk.Rows
                    If IIf(rows("ahd") Is System.DBNull.Value, "", rows("ahd")) = "" Then
                        NBed += 1
                    Else : NBes += 1
                    End If
                Next

                ' In payment mode a single summary debit for the whole lblSum total is written
                ' first. The grid rows then follow as credits, so the voucher balances.
                If mformName = frmName.Pardakht Then

                    ' Variz az hesab Mouqat and tasvie sanad

                    Shrh = "پرداخت از صندوق " & IIf(dis_no, "شماره : " & txtNo.Text, "") & " به حساب تجمیعی" _
                    & IIf(NBed > 0, CType(NBed, String) & " عدد چک پرداخت شده", "") _
                    & (IIf(NBed > 0 And NBes > 0, " و مبلغ نقدی : ", "")) _
                    & IIf(NBes > 0, CType(NBes, String) & " عدد چک دریافتی", "")
                    .CommandText = InsertInto(S_sanad, sanadNo, txtMoshtari.Tag, Shrh, _
                    Class_Library.Functions.Money2Float(lblSum.Text), 0, 0, 0, "")
                    .ExecuteNonQuery()

                    ' Row numbers are consecutive. Starting at 5 with three grid rows, the summary
                    ' takes row 5 and the grid rows take 6, 7 and 8.
                    sanadNo += 1
                End If

                For Each rows In dtNghdBnk.Rows
                    If mformName = frmName.Daryaft Then   ' Paktshavi
                        Shrh = "دریافت از صندوق " & IIf(dis_no, "شماره : " & txtNo.Text, "")
                        If rows("ahd").ToString <> "" Then
                            Shrh &= " - چک به شماره : " & rows("ahd").ToString & "-" & _
                            rows("SerialNoChek").ToString & " - برای : " & txtMoshtariTitle.Text _
                            & IIf(Trim(rows("Sharh").ToString) = "", "", " - " & rows("Sharh"))
                        Else : Shrh &= " - دریافت نقدی" & txtMoshtariTitle.Text & _
                        IIf(Trim(rows("Sharh").ToString) = "", "", " - " & rows("Sharh"))
                        End If
                        ' Cutting to 247 characters and adding "..." keeps the description at
                        ' exactly 250 characters.
                        If Shrh.Length > 250 Then
                            Shrh = Shrh.Substring(0, 247) & "..."
                        End If
                        ' In receipt mode each grid row becomes a debit: the amount goes to mabBed
                        ' and the foreign amount to ArzBed.
                        .CommandText = InsertInto(S_sanad, sanadNo, _
                        rows("acc").ToString, Shrh, rows("mablagh").ToString, _
                        0, rows("ArzBed").ToString, 0, rows("ArzType").ToString)
                    Else    ' Pardakht
                        Shrh = "پرداخت از صندوق " & IIf(dis_no, "شماره : " & txtNo.Text, "")
                        If rows("ahd").ToString <> "" Then
                            Shrh &= " - چک به شماره : " & rows("ahd").ToString & "-" & _
                            rows("SerialNoChek").ToString & " - به : " & txtMoshtariTitle.Text _
                            & IIf(Trim(rows("Sharh").ToString) = "", "", " - " & rows("Sharh"))
                        Else : Shrh &= " - پرداخت نقدی " & txtMoshtariTitle.Text & _
                        IIf(Trim(rows("Sharh").ToString) = "", "", " - " & rows("Sharh"))
                        End If
                        If Shrh.Length > 250 Then
                            Shrh = Shrh.Substring(0, 247) & "..."
                        End If
                        ' In payment mode each grid row becomes a credit: the amount goes to
                        ' mabBes, and the row's ArzBed value goes into ArzBes.
                        .CommandText = InsertInto(S_sanad, sanadNo, _
                        rows("acc").ToString, Shrh, 0, rows("mablagh").ToString, 0, _
                        rows("ArzBed").ToString, rows("ArzType").ToString)
                    End If
                    ' Each grid row is inserted as its own statement on cmdTmp, inside the shared
                    ' transaction.
                    .ExecuteNonQuery()
                    sanadNo += 1
                Next

                ' In receipt mode the summary line comes last, as a credit for the lblSum total.
                If mformName = frmName.Daryaft Then   ' Paktshavi

                    ' Bes az hesab Mouqat and tasvie sanad

                    Shrh = "دریافت از صندوق " & IIf(dis_no, "شماره : " & txtNo.Text, "") & " به حساب تجمیعی" _
                    & IIf(NBed > 0, CType(NBed, String) & " عدد چک پرداخت شده", "") _
                    & (IIf(NBed > 0 And NBes > 0, " و مبلغ نقدی : ", "")) _
                    & IIf(NBes > 0, CType(NBes, String) & " عدد چک دریافتی", "")
                    .CommandText = InsertInto(S_sanad, sanadNo, txtMoshtari.Tag, Shrh, _
                    0, Class_Library.Functions.Money2Float(lblSum.Text), 0, 0, "")
                    .ExecuteNonQuery()

                    sanadNo += 1
                End If

                .CommandText = "Update Accsanad Set nextRadif=" & CType(S_sanad, String) & _
                " Where nextRadif=" & CType(S_sanad, String)
                cmdTmp.CommandText &= " and s_sanad=" & CType(S_sanad, String) & _
                " Update AccMarkazSanad Set forwh=@forwh" & _
                " , ftyp=" & CType(kind, String)
                ' @forwh is the only parameter cmdTmp ever carries, and it is added just before
                ' the final batch. The earlier INSERT texts therefore need no parameters.
                .Parameters.AddWithValue("@forwh", txtNo.Text)
                .ExecuteNonQuery()

            End With

            ' The commit is reached only after every insert and the final batch have succeeded.
            MyTrans.Commit()
            frmMain.NotifyIcon1.ShowBalloonTip(50, "توجه", "حواله با شماره سند " & CType(S_sanad, String) & " صادر شد.", ToolTipIcon.Info)

            txtSanad.Text = CType(S_sanad, String)
            ' Hiding the button after success keeps this form from issuing the same voucher a
            ' second time.
            btnSanad.Visible = False
            lblSpace.Visible = False
        Catch ex As Exception
            ' Rollback undoes the stored procedure's work as well, because it ran under the same
            ' transaction.
            MyTrans.Rollback()
            Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.Information)
        Finally
            MyTrans.Dispose()
        End Try
    End Sub

    Private Function AccAK() As String
        ' dis_no starts False. If the read fails or the value cannot be converted, the empty Catch
        ' leaves it False, and the voucher descriptions then omit the document number.
        dis_no = False
        Dim CmdTmd As New SqlCommand("select serialNo_Managed from accParam", DBBase)
        Dim dr As SqlDataReader = CmdTmd.ExecuteReader
        AccAK = ""
        Try
            dr.Read()
            dis_no = CBool(dr(0))
        Catch ex As Exception
        Finally
            ' The reader is closed in Finally, so the DBBase connection is released even when the
            ' read fails.
            dr.Close()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Builds the text of one literal INSERT. Single quotes in acc and shrh are doubled, and the
    ''' four amounts pass through Money2Float. P_No and kind come from the form's own fields. An
    ''' empty ArzType is written as 0; otherwise it is wrapped in double quotes with its inner
    ''' double quotes doubled.
    ''' </summary>
    Private Function InsertInto(ByVal s_sanad As Integer, ByVal radif As Integer, _
    ByVal acc As String, ByVal shrh As String, ByVal mabBed As String, ByVal mabBes As String, _
    ByVal ArzBed As String, ByVal ArzBes As String, ByVal ArzType As String)

        Return "Insert Into DoreSanad(s_sanad,radif,acc,shrh,mabBed,mabBes,P_No" & _
        ",kind,ArzBed,ArzBes,ArzType) Values(" & CType(s_sanad, String) & "," & _
        CType(radif, String) & ",'" & Replace(acc, "'", "''") & "','" & Replace(shrh, "'", "''") & "'," & _
        Class_Library.Functions.Money2Float(mabBed) & "," & Class_Library.Functions.Money2Float(mabBes) & _
        "," & P_No & "," & kind & "," & Class_Library.Functions.Money2Float(ArzBed) & "," & _
        Class_Library.Functions.Money2Float(ArzBes) & "," & _
        IIf(ArzType = "", "0", """" & Replace(ArzType, """", """""") & """") & ")"
    End Function

    Private Sub grdNghdBnk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdNghdBnk.KeyDown
        ' Ctrl+Delete in the grid removes a row only while the row-delete button is shown.
        If (e.Control And e.KeyCode = Keys.Delete) And btnRowDel.Visible Then
            btnRowDel_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' On an editable grid whose first row has a code, unsaved changes block navigation with a
        ' warning.
        If Not (grdNghdBnk.ReadOnly = True) Then
            If grdNghdBnk(0, nCode).ToString <> "" Then
                If checkChanged Then
                    Class_Library.MessageBox.ShowMessage("مقادیر نمایش داده شده تغییر یافته است - در صورت اطمینان از اینکه بدهکار و بستانکار و مبلغ ثبت شده اند، سند را مجدداً ثبت نمایید", Class_Library.MessageBox.MessageDlgType.Information)
                    Return
                End If
            End If
        End If

        ' Kolly code bara moshakhasi mandan misheh
        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub
        ' When the box is empty, the number kept in Tag is used instead.
        If txtNo.Text = "" Then
            txtNo.Text = txtNo.Tag
        End If
        ' The query looks for another record, excluding the current P_No, whose dateDesc matches
        ' the entered number. The match ignores case.
        Dim CmdTmd As New SqlCommand("select Num from DaryaftPardakht where " & _
            "P_No<>@P_No and Kind<@kind and No=" & CType(kind, String) & " and UPPER(dateDesc)=@dateDesc", DBYear)
        CmdTmd.Parameters.AddWithValue("@P_No", P_No)
        CmdTmd.Parameters.AddWithValue("@kind", kind)
        CmdTmd.Parameters.AddWithValue("@dateDesc", txtNo.Text)
        Dim dr As SqlDataReader = CmdTmd.ExecuteReader
        Try
            dr.Read()
            ' When Read finds no row, dr(0) throws. The Catch then only closes the reader, and the
            ' form stays as it was.
            Dim PNo As Integer = CType(dr(0), Integer)
            ' The reader is closed before the calls below use the connection again, since without
            ' MARS a connection allows only one open reader.
            dr.Close()
            ' Before moving on, an existing record that is being edited, or a new record holding a
            ' reserved number, is released.
            If P_No <> -1 And grdNghdBnk.ReadOnly = False Then
                ExitFromEditPayment()
            ElseIf P_No = -1 And grdNghdBnk.ReadOnly = False Then
                ExitFromReserv("Pardakht" & Class_Library.Functions.SetCode(CType(kind, String), 2), txtNo.Tag)
            End If
            ' The found record is then loaded read-only: inEdit becomes False before CopyPayment
            ' and EnableBtn run.
            P_No = PNo
            inEdit = False
            CopyPayment(P_No)
            EnableBtn(inEdit)
        Catch ex As Exception
            dr.Close()
        End Try

    End Sub

End Class
End Namespace
