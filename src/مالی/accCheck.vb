Namespace الماس.مالی
''' <summary>
''' A cheque's details. The caller fills what it knows (number, account, title), shows the dialog
''' and on OK reads back what the user typed; cmbKindC's index is the cheque state the program
''' stores (0 to 9, the names cbnDP gives them). No currency is chosen here: lblArzSymbol stays
''' empty and the Tags of txtMab and txtMabD (rate and currency code) stay DBNull. Opened from the
''' cheque list, it adds or edits the cheque itself.
''' </summary>
Public Class accCheck
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCheck As New TextBox
    Friend WithEvents txtDateC As New TextBox
    Friend WithEvents txtMab As New TextBox
    Friend WithEvents txtMabD As New TextBox
    Friend WithEvents lblArzSymbol As New Label
    Friend WithEvents cmbHsb As New ComboBox
    Friend WithEvents txtTitleH As New TextBox
    Friend WithEvents txtBankName As New TextBox
    Friend WithEvents txtNoJary As New TextBox
    Friend WithEvents txtNameS As New TextBox
    Friend WithEvents cmbKindC As New ComboBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    ''' <summary>Set by the callers that take the cheque into their own rows (cbnDP, cbnEnteghal; accSanad).</summary>
    Public useInDP As Boolean
    Public useInSanad As Boolean

    Private Fields() As Control

    ''' <summary>Every caller passes False.</summary>
    Public Sub New(ByVal Value As Boolean)
        Me.Text = "مشخصات چک"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(370, 330)

        Dim titles() As String = {"شماره چک", "تاریخ چک", "مبلغ", "مبلغ ارزی", "حساب", "عنوان حساب", "نام بانک", "شماره حساب جاری", "شماره سریال", "وضعیت چک"}
        Fields = New Control() {txtCheck, txtDateC, txtMab, txtMabD, cmbHsb, txtTitleH, txtBankName, txtNoJary, txtNameS, cmbKindC}
        For i As Integer = 0 To Fields.Length - 1
            Dim lbl As New Label
            lbl.Text = titles(i)
            lbl.SetBounds(250, 12 + i * 28, 110, 20)
            Fields(i).SetBounds(10, 10 + i * 28, 230, 20)
            Me.Controls.Add(lbl)
            Me.Controls.Add(Fields(i))
        Next
        txtMabD.SetBounds(70, 10 + 3 * 28, 170, 20)
        lblArzSymbol.SetBounds(10, 12 + 3 * 28, 55, 20)
        txtMab.Tag = DBNull.Value
        txtMabD.Tag = DBNull.Value
        cmbKindC.DropDownStyle = ComboBoxStyle.DropDownList
        cmbKindC.Items.AddRange(New Object() {"وصول شده", "وصول نشده", "برگشتی", "پرداخت شده", "باطل شده", "پس داده شده", "سپرده", "باطل شده در چاپ", "برگشتهنشده", "استفاد نشده"})

        btnOK.Text = "تایید"
        btnOK.DialogResult = Windows.Forms.DialogResult.OK
        btnOK.SetBounds(270, 295, 90, 26)
        btnCancel.Text = "انصراف"
        btnCancel.DialogResult = Windows.Forms.DialogResult.Cancel
        btnCancel.SetBounds(10, 295, 90, 26)
        Me.Controls.AddRange(New Control() {lblArzSymbol, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' The number of the cheque being edited ("" for a new one). Only the cheque list (accChecksShow)
    ''' opens the dialog without useInDP or useInSanad; there the dialog reads the cheque whose number
    ''' the list put in txtCheck and, on OK, saves it in Mab_Account itself.
    ''' </summary>
    Private editCode As String = ""

    Private Sub accCheck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If useInDP OrElse useInSanad OrElse txtCheck.Text = "" Then Exit Sub
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM Mab_Account WHERE Acc_Code = @Acc_Code", DBYear)
        cmd.Parameters.AddWithValue("@Acc_Code", txtCheck.Text)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        Try
            If dr.Read Then
                editCode = txtCheck.Text
                txtDateC.Text = dr("Acc_Date").ToString
                txtMab.Text = dr("Mab_Code").ToString
                txtMabD.Text = dr("Arz_Mab").ToString
                cmbHsb.Text = dr("cus_code").ToString
                txtTitleH.Text = dr("Acc_Name").ToString
                txtBankName.Text = dr("Bnk_Shobe").ToString
                txtNoJary.Text = dr("NoJary").ToString
                txtNameS.Text = dr("Serial").ToString
                If dr("Acc_kind") IsNot DBNull.Value Then cmbKindC.SelectedIndex = dr("Acc_kind")
            End If
        Finally
            dr.Close()
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If useInDP OrElse useInSanad Then Exit Sub
        ' Setting DialogResult back to None keeps the dialog open after a refusal.
        If txtCheck.Text = "" Then
            Class_Library.MessageBox.ShowMessage(clsMessages.ENTER_CODE_CHECK, Class_Library.MessageBox.MessageDlgType.Information)
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        If Class_Library.Functions.Money2Float(txtMab.Text) = 0 Then
            Class_Library.MessageBox.ShowMessage(clsMessages.ENTER_MAB_CHECK, Class_Library.MessageBox.MessageDlgType.Information)
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        Dim cmd As New SqlClient.SqlCommand("INSERT INTO Mab_Account (Acc_Code, Acc_Date, Mab_Code, Arz_Mab, cus_code, Acc_Name, Bnk_Shobe, NoJary, Serial, Acc_kind)" & _
            " VALUES (@Acc_Code, @Acc_Date, @Mab_Code, @Arz_Mab, @cus_code, @Acc_Name, @Bnk_Shobe, @NoJary, @Serial, @Acc_kind)", DBYear)
        If editCode <> "" Then
            cmd.CommandText = "UPDATE Mab_Account SET Acc_Code = @Acc_Code, Acc_Date = @Acc_Date, Mab_Code = @Mab_Code, Arz_Mab = @Arz_Mab, cus_code = @cus_code," & _
                " Acc_Name = @Acc_Name, Bnk_Shobe = @Bnk_Shobe, NoJary = @NoJary, Serial = @Serial, Acc_kind = @Acc_kind WHERE Acc_Code = @editCode"
        End If
        With cmd.Parameters
            .AddWithValue("@Acc_Code", txtCheck.Text)
            .AddWithValue("@Acc_Date", txtDateC.Text)
            .AddWithValue("@Mab_Code", Class_Library.Functions.Money2Float(txtMab.Text))
            .AddWithValue("@Arz_Mab", IIf(txtMabD.Text = "", DBNull.Value, Class_Library.Functions.Money2Float(txtMabD.Text)))
            .AddWithValue("@cus_code", cmbHsb.Text)
            .AddWithValue("@Acc_Name", txtTitleH.Text)
            .AddWithValue("@Bnk_Shobe", txtBankName.Text)
            .AddWithValue("@NoJary", txtNoJary.Text)
            .AddWithValue("@Serial", txtNameS.Text)
            .AddWithValue("@Acc_kind", IIf(cmbKindC.SelectedIndex < 0, DBNull.Value, cmbKindC.SelectedIndex))
            .AddWithValue("@editCode", editCode)
        End With
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlClient.SqlException
            If ex.Number = 2627 Then
                Class_Library.MessageBox.ShowMessage(clsMessages.EXIST_Check, Class_Library.MessageBox.MessageDlgType.Information)
            Else
                Class_Library.MessageBox.ShowMessage(ex.Number & ex.Message, Class_Library.MessageBox.MessageDlgType.Information)
            End If
            Me.DialogResult = Windows.Forms.DialogResult.None
        End Try
    End Sub

    ''' <summary>
    ''' Locks the fields. cbnDP calls it when the cheque number is already used in another document.
    ''' </summary>
    Public Sub DisableAll()
        For Each field As Control In Fields
            field.Enabled = False
        Next
    End Sub

End Class
End Namespace
