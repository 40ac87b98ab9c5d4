' Handles the cheque column of the grdNghdBnk grid, whose rows come from dtNghdBnk. The column's
' button opens either a dlgAccMenuCheck popup or an accCheck dialog, and the dialog's fields are
' copied into the current row. Leaving the cheque text box checks the number and fills the row
' from qrytChequ. PopupCheck_Closed sets CodeC and raises checkPopup around a call to
' colCheck_txtLeave, so the uniqueness check is skipped for a picked cheque. While a warning is
' open, checkMsg makes colCheck_txtLeave exit early.
Imports System.Data.SqlClient
Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm


    ''' <summary>
    ''' When mformName is Pardakht and the row's kindCheck is 3, a popup list is created and the
    ''' method returns before the dialog exists. Its choice is handled in PopupCheck_Closed. A null
    ''' kindCheck becomes -1, so the comparison simply fails.
    ''' </summary>
    Private Sub colCheck_btnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles colCheck.btnClick
        Dim rowView As DataRow
        rowView = dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)
        If mformName = cbnDP.frmName.Pardakht Then
            If IIf(rowView.Item("kindCheck") Is DBNull.Value, -1, rowView.Item("kindCheck")) = 3 Then
                PopupCheck = New dlgAccMenuCheck("لیست اسناد دریافتی شماره چک  " & rowView.Item("NoHsb").ToString & " ", colCheck.TextBox)
                Exit Sub
            End If
        End If
        ' The dialog is pre-filled from the current row. For Daryaft the kind combo starts at
        ' index 1, and for Pardakht the account number is copied in.
        Dim f As New مالی.accCheck(False)
        With f
            .useInDP = True
            .txtCheck.Text = rowView.Item("NoCheck").ToString
            If mformName = cbnDP.frmName.Daryaft Then .cmbKindC.SelectedIndex = 1
            If mformName = cbnDP.frmName.Pardakht Then .cmbHsb.Text = rowView.Item("NoHsb").ToString()

            ' If the number already appears in qrytChequ under a NoDaftar other than P_No,
            ' DisableAll is called before the dialog is shown. Any error in this lookup is
            ' swallowed, and the dialog then opens normally.
            If rowView.Item("NoCheck").ToString <> "" Then
                Try
                    Dim adp As New SqlDataAdapter("select *  from qrytChequ where (([NoCheck] = @NoCheck) and (NoDaftar <> @NoDaftar))", DBYear)
                    adp.SelectCommand.Parameters.AddWithValue("@NoCheck", rowView.Item("NoCheck").ToString)
                    adp.SelectCommand.Parameters.AddWithValue("@NoDaftar", P_No)
                    Dim dt As New DataTable
                    adp.Fill(dt)
                    If dt.Rows.Count > 0 Then
                        .DisableAll()
                    End If
                Catch ex As Exception
                End Try
            End If

            ' Only an OK result writes back. NoHsb and TitleH are copied only for Daryaft.
            ' kindCheck and kindCheckC both receive the combo's SelectedIndex, an empty currency
            ' amount is stored as DBNull, and prvRecord is cleared. checkChanged then records the
            ' edit.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                rowView.Item("NoCheck") = .txtCheck.Text
                colCheck.txt = .txtCheck.Text
                If mformName = cbnDP.frmName.Daryaft Then
                    rowView.Item("NoHsb") = .cmbHsb.Text
                    rowView.Item("TitleH") = .txtTitleH.Text
                End If
                rowView.Item("mabCheck") = .txtMab.Text
                rowView.Item("tarCheck") = .txtDateC.Text
                rowView.Item("NoJary") = .txtNoJary.Text
                rowView.Item("mabCheckD") = IIf(.txtMabD.Text = "", DBNull.Value, .txtMabD.Text)
                rowView.Item("symbol") = .lblArzSymbol.Text
                rowView.Item("bankName") = .txtBankName.Text
                rowView.Item("kindCheckNameC") = .cmbKindC.Text
                rowView.Item("kindCheckC") = .cmbKindC.SelectedIndex
                rowView.Item("kindCheck") = .cmbKindC.SelectedIndex
                rowView.Item("noSerial") = .txtNameS.Text
                rowView.Item("prvRecord") = DBNull.Value
                rowView.Item("kindDarc") = .txtMabD.Tag
                checkChanged = True
                WriteLineInfo()
            End If
        End With
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True at once while checkPopup is set. Otherwise a match in another row of dtNghdBnk,
    ''' ignoring empty numbers and the given row, shows a message and returns False. For example,
    ''' rows 0 and 2 both hold "1234": checking row 2 finds row 0 and returns False. A match in
    ''' qrytChequ under another NoDaftar only warns and still returns True.
    ''' </summary>
    Private Function IsUniqCheck(ByVal check As String, ByVal row As Integer) As Boolean
        Dim i As Integer
        If checkPopup = True Then Return True
        For i = 0 To dtNghdBnk.Rows.Count - 1
            If i <> row Then
                If dtNghdBnk.Rows(i).Item("NoCheck").ToString <> "" Then
                    If dtNghdBnk.Rows(i).Item("NoCheck").ToString() = check Then
                        Class_Library.MessageBox.ShowMessage("تکرار شماره چک ", Class_Library.MessageBox.MessageDlgType.OK)
                        Return False
                    End If
                End If
            End If
        Next
        Try
            Dim adp As New SqlDataAdapter("select *  from qrytChequ where (([NoCheck] = @NoCheck) and (NoDaftar <> @NoDaftar))", DBYear)
            adp.SelectCommand.Parameters.AddWithValue("@NoCheck", check)
            adp.SelectCommand.Parameters.AddWithValue("@NoDaftar", P_No)
            Dim dt As New DataTable
            adp.Fill(dt)
            Dim s As String = ""
            If dt.Rows.Count > 0 Then
                ' checkMsg stays True while the warning is shown, so a txtLeave raised by the
                ' focus change exits early. It is reset afterwards and in the Catch.
                checkMsg = True
                For i = 0 To dt.Rows.Count - 1
                    ' Each matching row adds its kind label, the label for its NoDaftar and its
                    ' NoCrJary to one message. A kindCheck or NoDaftar that cannot convert to
                    ' Integer throws into the Catch, and no warning is shown.
                    s += " " + GetKindCheckName(dt.Rows(i).Item("kindCheck")) + "  به شماره  " + _
                    GetPaymentName(dt.Rows(i).Item("NoDaftar")) + "  -  " + dt.Rows(i).Item("NoCrJary").ToString() + " - "
                Next
                Class_Library.MessageBox.ShowMessage("شماره چک " + check + " در پرداختهای " + s + "استفاده شده است.", Class_Library.MessageBox.MessageDlgType.Warning)
                checkMsg = False
            End If


        Catch ex As Exception
            checkMsg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Maps kind codes 0 to 9 to labels, and any other code to an empty string.
    ''' </summary>
    Private Function GetKindCheckName(ByVal kind As Integer) As String
        Select Case kind
            Case 0
                Return "وصول شده"
            Case 1
                Return "وصول نشده"
            Case 2
                Return "برگشتی"
            Case 3
                Return "پرداخت شده"
            Case 4
                Return "باطل شده"
            Case 5
                Return "پس داده شده"
            Case 6
                Return "سپرده"
            Case 7
                Return "باطل شده در چاپ"
            Case 8
                Return "برگشتهنشده"
            Case 9
                Return "استفاد نشده"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Maps NoDaftar values 1 to 6 and 8 to labels. The value 7, and any other value, gives an
    ''' empty string.
    ''' </summary>
    Private Function GetPaymentName(ByVal kind As Integer) As String
        Select Case kind
            Case 1
                Return "حسابداری"
            Case 2
                Return "طرح اعتبار"
            Case 3
                Return "پرداختهای نقدی"
            Case 4
                Return "پرداخت حقوق"
            Case 5
                Return "پرداخت بن کارگری"
            Case 6
                Return "تنخواه گردان"
            Case 8
                Return "پرداخت حق بیمه"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' A non-empty return code is written to the row's NoCheck and to CodeC, so colCheck_txtLeave
    ''' loads that cheque's details. The Finally block resets checkPopup even if the call throws, so
    ''' later manual edits are checked again.
    ''' </summary>
    Private Sub PopupCheck_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupCheck.Closed
        If PopupCheck.returnCode <> "" Then
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("NoCheck") = PopupCheck.returnCode
            CodeC = PopupCheck.returnCode
            colCheck.txt = CodeC
        End If

        PopupCheck.Dispose()
        checkPopup = True
        Try
            Me.colCheck_txtLeave(Nothing, Nothing)
        Finally
            checkPopup = False
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing when the column or grid is read-only, or while checkMsg is set. A rejected
    ''' number clears the text and CodeC and moves focus back.
    ''' </summary>
    Private Sub colCheck_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colCheck.txtLeave
        If colCheck.ReadOnly Or grdNghdBnk.ReadOnly Or checkMsg Then Exit Sub
        If Not IsUniqCheck(colCheck.txt, grdNghdBnk.CurrentCell.RowNumber) Then
            colCheck.txt = ""
            CodeC = ""
            colCheck.TextBox.Focus()
            grdNghdBnk.Focus()
            Exit Sub
        Else
            ' With CodeC set, as after a popup choice, the row is filled from qrytChequ. An
            ' emptied text box instead clears the row's cheque data through ClearCheckInfo.
            If CodeC <> "" Then
                Dim rowView As DataRow
                rowView = dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)
                ' The query is narrowed to kindCheck = 3 for a Pardakht row of kind 3, and to the
                ' row's account when NoHsb is set. For NoCheck "55" and NoHsb "100", the text
                ' becomes ... where [NoCheck] = @NoCheck and NoHsb = @NoHsb.
                Dim command As New SqlCommand("select *  from qrytChequ where [NoCheck] = @NoCheck", DBYear)
                command.Parameters.AddWithValue("@NoCheck", colCheck.txt)
                If mformName = cbnDP.frmName.Pardakht Then
                    If IIf(rowView.Item("kindCheck") Is DBNull.Value, -1, rowView.Item("kindCheck")) = 3 Then
                        command.CommandText += " and kindCheck = 3"
                    End If
                End If

                If rowView.Item("NoHsb").ToString() <> "" Then
                    command.CommandText += " and NoHsb = @NoHsb"
                    command.Parameters.AddWithValue("@NoHsb", rowView.Item("NoHsb").ToString)
                End If
                ' ExecuteReader does not open the connection, so DBYear must already be open here.
                Dim dataR As SqlDataReader = command.ExecuteReader()
                Try
                    ' The result of Read is not checked. When no row matches, the first Item
                    ' access throws, and the Catch blanks the fields, sets tarCheck to "1" and
                    ' nulls both kind columns.
                    dataR.Read()
                    rowView.Item("NoCheck") = colCheck.txt
                    If mformName = cbnDP.frmName.Daryaft Then
                        rowView.Item("NoHsb") = dataR.Item("NoHsb")
                    End If
                    rowView.Item("mabCheck") = Class_Library.Functions.Int2Money(CStr(dataR.Item("mabCheck")))
                    rowView.Item("tarCheck") = dataR.Item("tarCheck")
                    rowView.Item("NoJary") = dataR.Item("NoJary")
                    rowView.Item("mabCheckD") = dataR.Item("mabCheckD")
                    rowView.Item("symbol") = dataR.Item("symbol")
                    rowView.Item("bankName") = dataR.Item("bankName")
                    rowView.Item("kindCheckNameC") = dataR.Item("kindCheckNameC")
                    rowView.Item("noSerial") = dataR.Item("noSerial")
                    rowView.Item("prvRecord") = DBNull.Value
                    rowView.Item("kindCheck") = dataR.Item("kindCheckC")
                    ' For Pardakht, kindCheckC is set to 3 while kindCheck keeps the stored
                    ' kindCheckC. Other forms copy the stored value into both.
                    If mformName = cbnDP.frmName.Pardakht Then
                        dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("kindCheckC") = 3
                    Else
                        rowView.Item("kindCheckC") = dataR.Item("kindCheckC")
                    End If

                Catch ex As Exception
                    If mformName = cbnDP.frmName.Daryaft Then
                        rowView.Item("NoHsb") = ""
                        rowView.Item("TitleH") = ""
                    End If
                    rowView.Item("mabCheck") = ""
                    rowView.Item("tarCheck") = "1"
                    rowView.Item("NoJary") = ""
                    rowView.Item("mabCheckD") = ""
                    rowView.Item("symbol") = ""
                    rowView.Item("bankName") = ""
                    rowView.Item("kindCheckNameC") = ""
                    rowView.Item("noSerial") = ""
                    rowView.Item("kindCheckC") = DBNull.Value
                    rowView.Item("kindCheck") = DBNull.Value
                Finally
                    dataR.Close()
                End Try
                ' Clearing CodeC stops a later leave from reloading the row. TitleH is recomputed
                ' from whatever NoHsb now holds, which is empty after a failed Daryaft lookup.
                CodeC = ""
                rowView.Item("TitleH") = Me.Title(rowView.Item("NoHsb").ToString())
            Else
                If colCheck.txt = "" Then
                    ClearCheckInfo(grdNghdBnk.CurrentCell.RowNumber)
                End If
            End If
        End If
        ' Runs on every path except the early exits for read-only, checkMsg and a rejected number.
        WriteLineInfo()
    End Sub

End Class
End Namespace
