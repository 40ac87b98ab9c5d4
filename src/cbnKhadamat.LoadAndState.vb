Imports System.Data.SqlClient
Namespace الماس
Partial Public Class cbnKhadamat
    Inherits clsForm

    ''' <summary>
    ''' The designer binds the controls' style setting (tControlsStyle) to this property of the form,
    ''' which the base form (clsForm) lacks; the form keeps the value.
    ''' </summary>
    Public Property LinearGradient As Component_Library.CustomLabel.LinearGradients

    Private Sub cbnKhadamat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer's commands get the year connection, as cbnDP's do.
        cmdSetEditKhadamat.Connection = DBYear
        cmdDelKhadamat.Connection = DBYear

        ' A Kh_No of -1 starts a new document. Any other value (misPrsnKalaPriod) loads that one.
        If Kh_No = -1 Then
            NewSanad()
        Else
            CopyKhadamat(Kh_No)
            EnableBtn(FormStatus.Show)
        End If
    End Sub

    Private Sub EnableBtn(ByVal frmStatus As FormStatus)
        ' Optional buttons are hidden first and then shown again by status, as in cbnDP.
        btnSanad.Visible = False
        lblSpace.Visible = False
        btnNew.Visible = False
        lblSpace1.Visible = True
        btnSMS.Visible = False

        Select Case frmStatus
            Case FormStatus.New, FormStatus.Edit
                btnDelete.Visible = False
                btnEdit.Visible = False
                btnSave.Visible = True
                btnPrintEnabled = False

            Case FormStatus.Show
                btnSave.Visible = False
                btnPrintEnabled = True

                ' The voucher button appears only while the document has no voucher.
                If txtSanad.Text = "" Then
                    btnSanad.Visible = True
                    lblSpace.Visible = True
                End If

                btnSMS.Visible = True
                btnDelete.Visible = True
                btnEdit.Visible = True
                btnNew.Visible = True
        End Select
    End Sub

    Private Sub EnableForm(ByVal status As Boolean)
        ' The number and the receipt link can be changed only while editing is off.
        txtNo.Enabled = Not status
        txtDP.Enabled = Not status

        txtDate.Enabled = status
        txtMoshtari.Enabled = status
        txtFactor.Enabled = status
        txtSerial.Enabled = status
        txtShrh.Enabled = status
        txtKalaName.Enabled = status
        txtMotealegh.Enabled = status
        txtKind.Enabled = status
        txtSerial2.Enabled = status
        txtShrh2.Enabled = status
        txtDateF.Enabled = status
        txtDateG.Enabled = status
        txtDateT.Enabled = status
        txtAcc.Enabled = status
        txtOjrat.Enabled = status
        txtGhatat.Enabled = status
    End Sub

    Private Sub CopyKhadamat(ByVal no As Integer)
        Dim cmd As New SqlCommand("SELECT * FROM Khadamat WHERE Kh_No = @Kh_No", DBYear)
        cmd.Parameters.AddWithValue("@Kh_No", no)
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Try
            If Not dr.Read Then
                Class_Library.MessageBox.ShowMessage("سند جستجو شده موجود نمی باشد.")
                Exit Sub
            End If
            txtNo.Text = dr("Kh_No")
            txtNo.Tag = txtNo.Text
            txtMarkaz.Text = dr("Kh_Markaz").ToString
            txtMarkaz.Tag = dr("Kh_Markaz").ToString
            txtSanad.Text = dr("Kh_Sanad").ToString
            txtDP.Text = dr("Kh_DP").ToString
            txtDate.Text = dr("Kh_Date").ToString
            txtMoshtari.Text = dr("Kh_Moshtari").ToString
            txtFactor.Text = dr("Kh_Factor").ToString
            txtSerial.Text = dr("Kh_Serial").ToString
            txtShrh.Text = dr("Kh_Shrh").ToString
            txtMotealegh.Text = dr("Kh_Motealegh").ToString
            txtAcc.Text = dr("Kh_Acc").ToString
            txtKind.Text = dr("Kh_Kind").ToString
            txtSerial2.Text = dr("Kh_Serial2").ToString
            txtShrh2.Text = dr("Kh_Shrh2").ToString
            txtDateF.Text = dr("Kh_DateF").ToString
            txtDateG.Text = dr("Kh_DateG").ToString
            txtDateT.Text = dr("Kh_DateT").ToString
            txtKalaName.Text = dr("Kh_KalaName").ToString
            ' The wage and parts amounts set the total through their TextChanged handler.
            txtOjrat.Text = dr("Kh_Ojrat").ToString
            txtGhatat.Text = dr("Kh_Ghatat").ToString
            lblTitle.Text = "خدمات شماره " & txtNo.Text
        Finally
            dr.Close()
        End Try
        ' The customer's name and balance and the account's name are read again.
        txtMoshtari_Leave(Nothing, Nothing)
        txtAcc_txtLeave(Nothing, Nothing)
        EnableForm(inEdit)
    End Sub

    Private Sub ExitFromEditKhadamat()
        ' Only a lock held by the current user is cleared.
        Dim cmd As New SqlCommand("UPDATE Khadamat SET Kh_Reserv = 0 WHERE Kh_No = @Kh_No AND Kh_ReservUser = @Kh_ReservUser", DBYear)
        cmd.Parameters.AddWithValue("@Kh_No", Kh_No)
        cmd.Parameters.AddWithValue("@Kh_ReservUser", sysLogin.UserID)
        ' Errors are ignored so that a failed unlock never stops the form from closing.
        Try
            cmd.ExecuteNonQuery()
        Catch
        End Try
    End Sub

End Class
End Namespace
