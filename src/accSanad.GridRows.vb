' Adds, deletes and refreshes the entry rows of the grdSanad grid, which is bound to the dtSanad
' table. Adding a row first checks the existing rows, and deleting a row renumbers the rows after
' it. When the current row or its code changes, colCode_txtChange fills the row's title columns
' and labels, then hands off to WriteLineInfo for the check, currency and button state. The shared
' field kCode must be empty for that refresh to run, and lblMandeAcc.Tag remembers the code last
' shown.
Imports System.Data.SqlClient

Namespace الماس
Partial Public Class accSanad
    Inherits clsForm

    Private Sub btnRowNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRowNew.Click
        If btnRowNew.Visible = False Then Exit Sub
        ' Existing rows are checked only when the table has rows, edtSanadEf is False and S_Sanad
        ' is not -5; otherwise a row is appended without checks.
        If dtSanad.Rows.Count > 0 And edtSanadEf = False And S_Sanad <> -5 Then
            ' Writing CurrentItem back into the cell commits the value being typed in column 1, 3
            ' or 4, so the loop below sees it.
            If grdSanad.CurrentCell.ColumnNumber = 1 Then
                grdSanad.Item(grdSanad.CurrentRowIndex, 1) = grdSanad.CurrentItem(1)
            ElseIf grdSanad.CurrentCell.ColumnNumber = 3 Then
                grdSanad.Item(grdSanad.CurrentRowIndex, 3) = grdSanad.CurrentItem(3)
            ElseIf grdSanad.CurrentCell.ColumnNumber = 4 Then
                grdSanad.Item(grdSanad.CurrentRowIndex, 4) = grdSanad.CurrentItem(4)
            End If

            ' In each row, nulls in column 1 become "" and nulls or "" in columns 3 and 4 become
            ' 0. The first row with an empty column 1, or with 0 in both columns 3 and 4, gets
            ' focus and no row is added. For example, row 2 with a code but 0/0 focuses cell (1,
            ' 3).
            For i As Integer = 0 To dtSanad.Rows.Count - 1
                If grdSanad.Item(i, 1) Is DBNull.Value Then
                    grdSanad.Item(i, 1) = ""
                End If
                If grdSanad.Item(i, 3) Is DBNull.Value Then
                    grdSanad.Item(i, 3) = 0
                End If
                If grdSanad.Item(i, 4) Is DBNull.Value Then
                    grdSanad.Item(i, 4) = 0
                End If
                If grdSanad.Item(i, 3) = "" Then
                    grdSanad.Item(i, 3) = 0
                End If
                If grdSanad.Item(i, 4) = "" Then
                    grdSanad.Item(i, 4) = 0
                End If
                If grdSanad.Item(i, 1) = "" Then
                    grdSanad.FocusCell(i, 1)
                    Exit Sub
                ElseIf grdSanad.Item(i, 3) = 0 And grdSanad.Item(i, 4) = 0 Then
                    grdSanad.FocusCell(i, 3)
                    Exit Sub
                End If
            Next
        End If


        Dim NewRow As DataRow

        NewRow = dtSanad.NewRow

        ' Column 0 holds a 1-based row number, so with 3 rows the new row gets 4.
        NewRow.Item(0) = dtSanad.Rows.Count + 1
        NewRow.Item("آرتيکل") = ""
        NewRow.Item("سرفصل_معين") = ""
        NewRow.Item("سرفصل_تفصيلي") = ""
        NewRow.Item("سرفصل_جزء") = ""

        ' When Prn_Msg.accRepeatLine is set and this is not the first row, index NewRow(0) - 2 is
        ' the last existing row. For example, new row 4 copies شرح from Rows(2).
        If Prn_Msg.accRepeatLine And NewRow.Item(0) > 1 Then
            NewRow.Item("شرح") = dtSanad.Rows((NewRow.Item(0) - 2)).Item("شرح")
        Else
            NewRow.Item("شرح") = ""
        End If


        ' Clearing kCode keeps colCode_txtChange from exiting early for the new row.
        kCode = ""

        NewRow.Item("تفضيلي") = "-"
        NewRow.Item("جزء") = "-"
        NewRow.Item(FN.M_Bed) = 0
        NewRow.Item(FN.M_Bes) = 0
        NewRow.Item("کد_شرح") = ""

        dtSanad.Rows.Add(NewRow)
        grdSanad.Focus()
        ' The grid row index is zero-based, so row number 4 is focused at index 3, column 1, and
        ' the caret is then placed in the code editor.
        grdSanad.FocusCell(NewRow.Item(0) - 1, 1)
        colCode.TextBox.Focus()
    End Sub

    Private Sub btnRowDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRowDel.Click
        If btnRowDel.Visible = False Or dtSanad.Rows.Count = 0 Then Exit Sub
        ' With one row left, that row is blanked in place instead of deleted, so the grid keeps a
        ' row. The call to colCode_txtChange then takes its empty-code branch and clears the title
        ' labels.
        If dtSanad.Rows.Count = 1 Then
            dtSanad.Rows(0).Item(0) = 1
            dtSanad.Rows(0).Item("آرتيکل") = ""
            dtSanad.Rows(0).Item("سرفصل_معين") = ""
            dtSanad.Rows(0).Item("سرفصل_تفصيلي") = ""
            dtSanad.Rows(0).Item("سرفصل_جزء") = ""
            dtSanad.Rows(0).Item("شرح") = ""
            kCode = ""

            dtSanad.Rows(0).Item("تفضيلي") = "-"
            dtSanad.Rows(0).Item("جزء") = "-"
            dtSanad.Rows(0).Item(FN.M_Bed) = 0
            dtSanad.Rows(0).Item(FN.M_Bes) = 0
            dtSanad.Rows(0).Item("کد_شرح") = ""
            dtSanad.Rows(0).Item("عنوان_آرتيکل") = ""

            lblBed.Text = "-"
            lblBes.Text = "-"
            colCode_txtChange(Nothing, Nothing)
        Else
            ' AcceptChanges removes the deleted row at once, so later rows shift up and are
            ' renumbered from RowIndex. Deleting row 2 of 4 turns the old rows 3 and 4 into 2 and
            ' 3.
            Dim RowIndex As Integer = grdSanad.CurrentCell.RowNumber
            dtSanad.Rows(RowIndex).Delete()
            dtSanad.AcceptChanges()

            For i As Integer = RowIndex To dtSanad.Rows.Count - 1
                dtSanad.Rows.Item(i).Item(0) = i + 1
            Next
        End If
    End Sub


    Private Sub colCode_txtChange(ByVal sender As Object, ByVal e As EventArgs) Handles colCode.txtChange
        ' The refresh is skipped while kCode holds text or when the grid has no current row.
        If kCode <> "" Or grdSanad.CurrentRowIndex = -1 Then Exit Sub


        Dim S_Code, S_Kol, S_Moen, S_Taf, S_Arz, S_Type As String
        S_Code = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("آرتيکل").ToString
        S_Kol = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("سرفصل_معين").ToString
        S_Moen = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("سرفصل_تفصيلي").ToString
        S_Taf = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("سرفصل_جزء").ToString
        S_Type = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("نوع").ToString
        S_Arz = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("ارز") Is DBNull.Value, "ريال", dtSanad.Rows(grdSanad.CurrentRowIndex).Item("ارز"))

        ' There are three cases. If the titles are filled and the code differs from
        ' lblMandeAcc.Tag, they are copied to the labels. If the titles are empty but a code
        ' exists, they are looked up. If both are empty, the labels are cleared. Each case records
        ' the code in the tag.
        If lblMandeAcc.Tag <> S_Code And S_Kol <> "" Then
            lblTitleKol.Text = S_Kol
            lblTitleMon.Text = S_Moen
            lblTitleTaf.Text = S_Taf
            lblMandeAcc.Text = ""
            lblMandeAcc.Tag = S_Code
        ElseIf S_Kol = "" And S_Code <> "" Then
            ' The query parameter is the editor text colCode.txt, while Title below is passed
            ' S_Code from the row.
            Dim cmd As New SqlCommand("select * from Tbl_Acc_Code where Flag=0 and Flag_GetCode=0 and code=@code", DBYear)
            cmd.Parameters.AddWithValue("@code", colCode.txt)
            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader()
            Try
                dr.Read()
                ' If no row matches, Read returns False and reading dr(0) throws; the Catch then
                ' blanks the row's titles and labels. A truthy first column fills the three title
                ' columns from Title levels "1", "2" and "3".
                If dr(0) Then
                    ' The reader is closed before the Title calls. The Finally closes it again,
                    ' which has no effect on a closed SqlDataReader.
                    dr.Close()
                    dtSanad.Rows.Item(grdSanad.CurrentRowIndex).Item("سرفصل_معين") = Title(S_Code, "1")
                    dtSanad.Rows.Item(grdSanad.CurrentRowIndex).Item("سرفصل_تفصيلي") = Title(S_Code, "2")
                    dtSanad.Rows.Item(grdSanad.CurrentRowIndex).Item("سرفصل_جزء") = Title(S_Code, "3")

                    lblTitleKol.Text = dtSanad.Rows.Item(grdSanad.CurrentRowIndex).Item("سرفصل_معين")
                    lblTitleMon.Text = dtSanad.Rows.Item(grdSanad.CurrentRowIndex).Item("سرفصل_تفصيلي")
                    lblTitleTaf.Text = dtSanad.Rows.Item(grdSanad.CurrentRowIndex).Item("سرفصل_جزء")
                End If
            Catch ex As Exception
                dtSanad.Rows.Item(grdSanad.CurrentRowIndex).Item("سرفصل_معين") = ""
                dtSanad.Rows.Item(grdSanad.CurrentRowIndex).Item("سرفصل_تفصيلي") = ""
                dtSanad.Rows.Item(grdSanad.CurrentRowIndex).Item("سرفصل_جزء") = ""
                lblTitleKol.Text = ""
                lblTitleMon.Text = ""
                lblTitleTaf.Text = ""
            Finally
                If dr IsNot Nothing Then dr.Close()
            End Try
            lblMandeAcc.Text = ""
            lblMandeAcc.Tag = S_Code
        ElseIf S_Kol = "" And S_Code = "" Then
            lblTitleKol.Text = ""
            lblTitleMon.Text = ""
            lblTitleTaf.Text = ""
            lblMandeAcc.Text = ""
            lblMandeAcc.Tag = S_Code
        End If
        ' This runs after every branch, including when no case matched.
        WriteLineInfo()
    End Sub

    Private Sub WriteLineInfo()
        Dim Code As String = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("نوع").ToString
        Dim DebtorSum, CreditorSum, ArzLocal, Jozv, Tafsili, NameChk As String
        Dim ChkNumber As String = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("کد_شرح").ToString
        Dim ArticleFullName As String = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("عنوان_کامل_آرتيکل").ToString
        NameChk = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("شماره_چک_به_نام").ToString
        Dim RowInfo As String = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("توضيحات_سطر").ToString
        ArzLocal = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("مقدار_ارز").ToString

        ' Pieces are added only when present. Number 12 with a payee and a full article name gives
        ' "چک شماره 12 به <payee>(<name>)".
        If ChkNumber = "" Then
            lblCheck.Text = ""
        Else
            lblCheck.Text = "چک شماره " + ChkNumber
            If NameChk <> "" Then
                lblCheck.Text += " به " + NameChk
            End If
            If ArticleFullName <> "" Then
                lblCheck.Text += "(" + ArticleFullName + ")"
            End If
        End If

        ' Null amounts become "-", which the debtor test below treats like an empty value.
        DebtorSum = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("بدهکار") Is DBNull.Value, "-", dtSanad.Rows(grdSanad.CurrentRowIndex).Item("بدهکار"))
        CreditorSum = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("بستانکار") Is DBNull.Value, "-", dtSanad.Rows(grdSanad.CurrentRowIndex).Item("بستانکار"))

        Jozv = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("جزء") Is DBNull.Value, "-", dtSanad.Rows(grdSanad.CurrentRowIndex).Item("جزء"))
        Tafsili = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("تفضيلي") Is DBNull.Value, "-", dtSanad.Rows(grdSanad.CurrentRowIndex).Item("تفضيلي"))
        If Jozv = "" Then Jozv = "-"
        If Tafsili = "" Then Tafsili = "-"

        ' After null and "" are mapped to "-", a row with neither تفضيلي nor جزء has its بدهکار
        ' and بستانکار zeroed. Otherwise a non-empty debtor amount is formatted with Float2Money,
        ' followed by the مقدار_ارز text, and شماره_ديده is stored in lblArz.Tag.
        If Jozv = "-" And Tafsili = "-" Then
            lblArz.Text = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("بدهکار") = 0
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("بستانکار") = 0
        ElseIf DebtorSum = "" Or DebtorSum = "-" Then
            lblArz.Text = ""
        Else
            lblArz.Text = Class_Library.Functions.Float2Money(DebtorSum) + " " + ArzLocal
            lblArz.Tag = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("شماره_ديده")
        End If

        lblKindName.Text = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("عنوان_آرتيکل").ToString

        ' When عنوان_آرتيکل is empty, the label is filled by WriteNameKind from the آرتيکل code.
        If lblKindName.Text = "" Then
            Code = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("آرتيکل").ToString
            WriteNameKind(Code)
        End If

        ' An empty ارز maps to -1 and falls to Case Else. Value 2 enables only the check buttons
        ' and leaves btnArz as it was, while 3, 4 and 5 enable all three.
        If inEdit Then
            Select Case IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("ارز").ToString = "", -1, dtSanad.Rows(grdSanad.CurrentRowIndex).Item("ارز"))
                Case 2
                    btnDelChk.Enabled = True
                    btnEdtChk.Enabled = True
                Case 3, 4, 5
                    btnArz.Enabled = True
                    btnDelChk.Enabled = True
                    btnEdtChk.Enabled = True
                Case Else
                    btnArz.Enabled = True
                    btnDelChk.Enabled = False
                    btnEdtChk.Enabled = False
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Moving to another row refreshes the titles and line info through colCode_txtChange, then
    ''' runs the money-column leave handler.
    ''' </summary>
    Private Sub grdSanad_CurrentRowChange(ByVal e As System.EventArgs) Handles grdSanad.CurrentRowChange
        colCode_txtChange(Nothing, Nothing)
        colMoney_txtLeave(Nothing, Nothing)

    End Sub


    Private Sub colCode_btnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles colCode.btnClick
        ' The popup is tied to the code column's TextBox and kept in PopupCode.
        PopupCode = New dlgAccMenuAcc(dlgAccMenuAcc.BankName.OnvanHsb, "", 0, colCode.TextBox)
    End Sub

    Private Sub colShrh_btnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles colShrh.btnClick
        ' The same pattern is used for the شرح column, kept in PopupShrh.
        PopupShrh = New dlgAccMenuCode(dlgAccMenuCode.BankName.Sharh, "", 0, colShrh.TextBox)
    End Sub

End Class
End Namespace
