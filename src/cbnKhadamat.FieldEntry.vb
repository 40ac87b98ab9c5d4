' Drives a data-entry form for service records. NewSanad resets the fields for a new record.
' Lookup popups and Leave handlers fill in a code's name from the Customer and Acc_Tafzili tables.
' Keyboard handlers send shortcuts to the buttons and move focus between fields on Enter. Picking
' an account also re-runs the customer lookup, so the customer's balance is recomputed after each
' account choice. CheckInformation checks the date and customer before a save, and its customer
' checks depend on txtMoshtari_Leave having filled in the name.
Imports System.Data.SqlClient
Imports Class_Library.Functions
Imports Class_Library.MessageBox
Namespace الماس
Partial Public Class cbnKhadamat
    Inherits clsForm
    ''' <summary>
    ''' Holds the counter account code; its DropDown opens the account picker and its Leave handler
    ''' resolves the account name.
    ''' </summary>
    Public WithEvents txtAcc As Component_Library.PopupComboBox
    ''' <summary>
    ''' Cleared to empty on a new record, while txtSum starts at "0".
    ''' </summary>
    Public WithEvents txtGhatat As Component_Library.MaskTextBox
    Public WithEvents txtOjrat As Component_Library.MaskTextBox
#Region "Dialog Box"
    ''' <summary>
    ''' Each dialog is created anew on every DropDown and disposed in its own Closed handler, so
    ''' WithEvents binds the Closed handler to whichever instance is current.
    ''' </summary>
    Private WithEvents PopupMoshtari As dlgAccMenuCode
    Private WithEvents PopupAcc As dlgAccMenuAcc
#End Region
#Region "NewInfo"
    ''' <summary>
    ''' Sets Kh_No to -1 and inEdit to True, clears the fields, enables the form in New status, and
    ''' focuses the number so the proposed value can be overwritten.
    ''' </summary>
    Private Sub NewSanad()
        Kh_No = -1
        inEdit = True
        lblTitle.Text = "خدمات جدید"
        txtMarkaz.Text = sysLogin.MarkzName                                                       'مرکز
        txtMarkaz.Tag = sysLogin.MarkzCode                                                        'مرکز
        ' The proposed number comes from Max over the Khadamat table's Kh_No column, keyed by kind
        ' joined with SetCode(kind, 2), and is kept in Tag as well as Text.
        txtNo.Text = Max("Khadamat", "Kh_No", kind & SetCode(kind, 2), sysLogin.UserID, "", "")            'کد
        txtNo.Tag = txtNo.Text
        ' Takes the first 10 characters of today, the same width as the 1370/01/01 pattern that
        ' CheckInformation expects.
        txtDate.Text = sysInfo.today.Substring(0, 10)
        txtSanad.Text = ""
        txtMoshtari.Text = ""
        txtMoshtariName.Text = ""
        txtMande.Text = ""
        txtFactor.Text = ""
        txtSerial.Text = ""                                       'شماره پلاک
        txtShrh.Text = ""
        txtMotealegh.Text = ""                                         'متعلق به
        txtAcc.Text = ""                                          'کد حساب مقابل
        txtAccName.Text = ""
        txtKind.Text = ""                                         'Kh_Kind
        txtSerial2.Text = ""                                      'Kh_Serial2
        txtShrh2.Text = ""                                        'Kh_Shrh2
        txtFactor.Text = ""                                       'Kh_Factor
        txtDateF.Text = "10"                                   'Kh_DateF
        txtDateG.Text = "10"
        txtOjrat.Text = ""
        txtGhatat.Text = ""
        txtSum.Text = "0"                                       'کل 
        txtDateT.Text = "10"                                  'Kh_DateT
        txtKalaName.Text = ""                                      'Kh_KalaName
        EnableForm(True)
        EnableBtn(FormStatus.New)
        txtNo.Enabled = True
        txtNo.Focus()
    End Sub
#End Region
#Region "Initalize"
#Region "Other event"
    Private Sub txtMoshtari_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMoshtari.DropDown
        ' The customer picker is limited to the Moshtari bank and bound to txtMoshtari.
        PopupMoshtari = New dlgAccMenuCode(dlgAccMenuCode.BankName.Moshtari, "", 0, txtMoshtari)
    End Sub
    Private Sub txtAcc_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc.DropDown
        PopupAcc = New dlgAccMenuAcc("30000001", txtAcc)
    End Sub
    Private Sub PopupMoshtari_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMoshtari.Closed
        ' An empty returnTitle means nothing was chosen, so the fields keep their values; the
        ' dialog is disposed either way.
        If PopupMoshtari.returnTitle <> "" Then
            txtMoshtari.Text = PopupMoshtari.returnCode
            txtMoshtariName.Text = PopupMoshtari.returnTitle
        End If
        PopupMoshtari.Dispose()
    End Sub
    Private Sub PopupAcc_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupAcc.Closed
        If PopupAcc.returnTitle <> "" Then
            txtAcc.Text = PopupAcc.returnCode
            txtAccName.Text = PopupAcc.returnTitle
        End If
        PopupAcc.Dispose()
        ' Re-runs the customer lookup, refreshing the name, the Tag account and the balance.
        txtMoshtari_Leave(Nothing, Nothing)
    End Sub
    Public Sub txtMoshtari_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMoshtari.Leave
        If txtMoshtari.Text = "" Then
            txtMoshtariName.Text = ""
        Else
            ' Reads Cus_Name for display and Cus_Acc into Tag, which MandeHesab then uses as the
            ' account for the balance as of txtDate.
            Dim cmdTitle As New SqlCommand("SELECT * FROM Customer WHERE Cus_Code = @Cus_Code", DBYear)
            cmdTitle.Parameters.AddWithValue("@Cus_Code", txtMoshtari.Text)
            Dim drTiTle As SqlDataReader = cmdTitle.ExecuteReader
            Try
                txtMoshtariName.Text = ""
                txtMoshtari.Tag = ""
                txtMande.Text = ""
                ' If no row matches, Read returns False and reading a column throws; the Catch
                ' then leaves the name, Tag and balance empty, as cleared just above.
                drTiTle.Read()
                txtMoshtariName.Text = Trim(drTiTle("Cus_Name"))
                txtMoshtari.Tag = drTiTle("Cus_Acc")
            Catch ex As Exception
            Finally
                drTiTle.Close()
            End Try
            ' Computed even when the lookup failed, using whatever Tag holds at that point.
            txtMande.Text = MandeHesab(txtMoshtari.Tag, txtDate.Text)
        End If
    End Sub
    Private Sub txtAcc_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc.Leave
        If txtAcc.Text = "" Then
            txtAccName.Text = ""
        Else
            Dim cmdTitle As New SqlCommand("SELECT Acc_Name FROM Acc_Tafzili WHERE Acc_Code = @Acc_Code", DBYear)
            cmdTitle.Parameters.AddWithValue("@Acc_Code", txtAcc.Text)
            Dim drTiTle As SqlDataReader = cmdTitle.ExecuteReader
            Try
                txtAccName.Text = ""
                drTiTle.Read()
                ' Unlike the customer lookup, a failure here also clears the typed code, so an
                ' unknown account code does not stay in the box.
                txtAccName.Text = drTiTle(0)

            Catch ex As Exception
                txtAcc.Text = ""
                txtAccName.Text = ""
            Finally
                drTiTle.Close()
            End Try
        End If
    End Sub
    Public Overrides Sub btnHelp_Click()
        Help.ShowHelp(Me, HelpURL, "Kh_Sanad.htm")
    End Sub
    Private Sub cbnKhadamat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Insert creates a record, Ctrl+V and Ctrl+E both edit, Ctrl+Delete deletes, Ctrl+S saves,
        ' and PageDown and PageUp call Preview and Next; Save and the paging keys skip the
        ' visibility check.
        If e.KeyCode = Keys.Insert And btnNew.Visible And btnNew.Enabled Then
            btnNew_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.V And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Delete And btnDelete.Visible Then
            btnDelete_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.E And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.S Then
            btnSave_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.PageDown Then
            btnPreview_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.PageUp Then
            btnNext_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub txtNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stays False so the key still reaches other handlers after txtNo_Leave runs.
            e.Handled = False
            txtNo_Leave(Nothing, Nothing)
        End If
    End Sub
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDateT.KeyDown, txtShrh.KeyDown, txtDateG.KeyDown
        ' Enter moves focus in a fixed order: txtShrh to txtKalaName, txtDateG to txtAcc, and
        ' txtDateT to txtOjrat.
        If e.KeyCode = Keys.Enter AndAlso sender Is txtShrh Then
            txtKalaName.Focus()
        ElseIf e.KeyCode = Keys.Enter AndAlso sender Is txtDateG Then
            txtAcc.Focus()
        ElseIf e.KeyCode = Keys.Enter AndAlso sender Is txtDateT Then
            txtOjrat.Focus()
        End If
    End Sub
    Private Sub txtOjrat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOjrat.KeyDown
        ' txtShrh2 takes focus only when it is enabled, since a disabled control cannot receive
        ' focus.
        If e.KeyCode = Keys.Enter AndAlso txtShrh2.Enabled Then
            txtShrh2.Focus()
        End If
    End Sub
#End Region
#Region "Check's"
    Private Function CheckInformation() As Boolean
        ' Rejects dates that contain a dash or have no slash; for example, "1370-01-01" and
        ' "13700101" fail, while "1370/1/1" passes this test.
        If InStr(txtDate.Text, "-") > 0 Or InStr(txtDate.Text, "/") = 0 Then
            ShowMessage("تاريخ بايد با فرمت 1370/01/01 مشخص شود", MessageDlgType.PROMPT)
            txtDate.Focus()
            Return False
        End If
        ' Dates are compared as strings, which orders correctly only while every date has the same
        ' fixed width with its separators in the same places. For example, "1370/01/01" <
        ' "1370/12/29" holds both as text and as a date.
        If txtDate.Text > sysLogin.DateE Or txtDate.Text < sysLogin.DateF Then
            ShowMessage("تاريخ بايد در محدوده سال مالي شما باشد", MessageDlgType.PROMPT)
            txtDate.Focus()
            Return False
        End If
        ' The code must be present, and its name must have been resolved by txtMoshtari_Leave; a
        ' code with no matching Customer row leaves the name empty and fails the second check.
        If txtMoshtari.Text = "" Then
            ShowMessage("اطلاعات کافي نمي باشد.کد مشتري AWAZ NAMASHHDKD است.", MessageDlgType.PROMPT)
            txtMoshtari.Focus()
            Return False
        End If
        If txtMoshtariName.Text = "" Then
            ShowMessage("اطلاعات کافي نمي باشد.نام مشتری پيدا نشد.", MessageDlgType.PROMPT)
            txtMoshtariName.Focus()
            Return False
        End If

        ' Reached only after the date format, fiscal range, customer code and customer name checks
        ' all pass.
        Return True
    End Function

#End Region
#End Region
End Class
End Namespace
