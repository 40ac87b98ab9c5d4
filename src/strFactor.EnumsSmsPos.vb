' Partial code for the strFactor form: it defines the form's mode and document-kind enums, applies
' a colour theme, and loads two per-office values into mAvarez and mMaliat. It also queues an SMS
' text and starts a PC-POS card purchase. lblMabKol, the total label, is shared by both of those:
' its text goes into the SMS body and becomes the POS purchase amount. txtAcc2 supplies the
' account code for the SMS lookup and the balance check on leaving the date box. Timer1 and the
' timer_color field together make btnSanad blink.
Imports Class_Library.MessageBox

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Class_Library.Functions
Imports SSP1126.PcPos.BaseClasses
Imports SSP1126.PcPos.Infrastructure
Imports Component_Library


Namespace الماس
Partial Public Class strFactor
    Inherits clsForm


    ''' <summary>
    ''' Private to the class, so these mode values can only be used by strFactor code.
    ''' </summary>
    Private Enum FormStatus
        Show
        [New]
        Edit
    End Enum


    ''' <summary>
    ''' No values are given explicitly, so each member's integer is its position: KharidKala is 0
    ''' and SefareshKharid is 15. Inserting or reordering members changes every later number.
    ''' </summary>
    Public Enum FactorKinds
        KharidKala
        RasidEnteghali
        TadilEzafe
        GhabzBargasht
        VorodTolid
        MarjoForosh
        RasidAnbar
        ForoshKala
        HavaleEnteghal
        TadilKasr
        HavaleMasraf
        MarjoKharid
        ForoshAmani
        HavaleAnbar
        PishFactor
        SefareshKharid
    End Enum

    ''' <summary>
    ''' Applies one theme across the form: green schemes on the three grid styles, amber popup
    ''' combos, red buttons and dark-red group and total labels.
    ''' </summary>
    Private Sub SetColorForKharid()
        DataGridTableStyleControl1.SchemeColor = DataGridTableStyleControl.Scheme.green
        DataGridTableStyleControl2.SchemeColor = DataGridTableStyleControl.Scheme.green
        DataGridTableStyleControl3.SchemeColor = DataGridTableStyleControl.Scheme.green
        lblTitle.Color2 = Color.FromArgb(234, 179, 64)
        lblTitle.Shadow = Color.SaddleBrown
        lblTitle.ForeColor = Color.FloralWhite
        grpKalaInfo.ForeColor = Color.DarkRed
        grpSum.ForeColor = Color.DarkRed
        grpRadif.ForeColor = Color.DarkRed

        txtDP.FlatComboStyle = PopupComboBox.styles.Amber
        btnPreview.SchemeColor = MaskButton.Scheme.red
        btnNext.SchemeColor = MaskButton.Scheme.red
        txtDate.FlatComboStyle = PopupComboBox.styles.Amber
        txtDateModat.FlatComboStyle = PopupComboBox.styles.Amber
        txtDateTahvil.FlatComboStyle = PopupComboBox.styles.Amber
        txtAcc1.FlatComboStyle = PopupComboBox.styles.Amber
        txtAcc2.FlatComboStyle = PopupComboBox.styles.Amber
        txtPorsant.FlatComboStyle = PopupComboBox.styles.Amber
        cmbModat.FlatComboStyle = CustomComboBox.styles.DarkRed
        txtDateModat.FlatComboStyle = PopupComboBox.styles.Amber
        txtDateModat.FlatComboStyle = PopupComboBox.styles.Amber
        btnEzafat.SchemeColor = MaskButton.Scheme.red
        btnKosorat.SchemeColor = MaskButton.Scheme.red
        btnNew.SchemeColor = MaskButton.Scheme.red
        btnEdit.SchemeColor = MaskButton.Scheme.red
        btnDelete.SchemeColor = MaskButton.Scheme.red
        btnRowNew.SchemeColor = MaskButton.Scheme.red
        btnConvert.SchemeColor = MaskButton.Scheme.red
        btnRowDel.SchemeColor = MaskButton.Scheme.red
        btnRowNew.SchemeColor = MaskButton.Scheme.red
        btnSanad.SchemeColor = MaskButton.Scheme.red
        btnSMS.SchemeColor = MaskButton.Scheme.red
        chkDarsad.ForeColor = Color.DarkRed
        btnSave.SchemeColor = MaskButton.Scheme.red
        lblMab.ForeColor = Color.DarkRed
        lblEzafat.ForeColor = Color.DarkRed
        lblKosorat.ForeColor = Color.DarkRed
        lblMabKol.ForeColor = Color.DarkRed
        lblMaliat.ForeColor = Color.DarkRed
        lblAvarez.ForeColor = Color.DarkRed


    End Sub
    ''' <summary>
    ''' Reads GhabzGheymat into mAvarez and MandeAccGhabz into mMaliat from the TBL_DaftarInfo row
    ''' for the logged-in office code and fiscal year. It runs on DBBase, so that connection must
    ''' already be open for ExecuteReader.
    ''' </summary>
    Private Sub SetMaliatAvarez()
        Dim cmd As New SqlCommand("Select GhabzGheymat,MandeAccGhabz From TBL_DaftarInfo Where Code = @Code And SalMali = @SalMali", DBBase)
        cmd.Parameters.AddWithValue("@Code", sysLogin.DaftarCode)
        cmd.Parameters.AddWithValue("@SalMali", sysLogin.YearMali)
        Dim reader As SqlDataReader = cmd.ExecuteReader
        Try
            ' Both fields are zeroed first. If no row exists, Read returns False and the column
            ' access throws. The Catch then closes the reader, leaving whichever field was not yet
            ' assigned at 0.
            mAvarez = 0
            mMaliat = 0
            reader.Read()
            mAvarez = reader("GhabzGheymat")
            mMaliat = reader("MandeAccGhabz")
            reader.Close()
            reader = Nothing
        Catch
            reader.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Toggling this box recomputes the totals by calling CalcSum_txtLeave directly with Nothing
    ''' for sender and arguments.
    ''' </summary>
    Private Sub chkMaliatAvarez_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMaliatAvarez.CheckedChanged
        CalcSum_txtLeave(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' One batch fills three tables: 0 is TBL_SaveID, 1 is the account row and 2 is its PhoneNos.
    ''' The view name is built by appending fKind, so each factor kind reads its own VIW_ACCS_ view.
    ''' Only SqlException is caught here.
    ''' </summary>
    Private Sub btnSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMS.Click
        Try
            Dim dc As New DataSet()
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter("SELECT * FROM TBL_SaveID ; SELECT *,Acc02NewName FROM VIW_ACCS_" & fKind & " Where Porsant_NO=@PorsantNo And Acc01=@Acc01 ; SELECT PhoneNos FROM VIW_ACCS_" & fKind & " Where Porsant_NO=@PorsantNo And Acc01=@Acc01", DBYear)
            da.SelectCommand.Parameters.AddWithValue("@PorsantNo", txtNo.Text)
            da.SelectCommand.Parameters.AddWithValue("@Acc01", txtAcc2.Text)
            da.Fill(dc)

            ' Stops with an error message when the account has no row or its PhoneNos value is
            ' empty.
            If dc.Tables(2).Rows.Count = 0 OrElse dc.Tables(2).Rows(0)(0).ToString = "" Then
                Class_Library.MessageBox.ShowMessage("شماره تلفن معتبر نمی باشد", Class_Library.MessageBox.MessageDlgType.Error)

                Exit Sub
            End If

            ' The body joins both company names with the factor number, date, displayed total,
            ' account name and the balance that MandeHesab returns for txtAcc2.Tag on that date.
            Dim smsText As String = sysLogin.CompanyName & ":" & dc.Tables(0).Rows(0)("CompanyName") & txtNo.Text & " – " & txtDate.Text & " – " & lblMabKol.Text & " – " & dc.Tables(1).Rows(0)("Acc02NewName") & " – " & MandeHesab(txtAcc2.Tag, txtDate.Text)

            ' The timestamp is the first 10 characters of sysInfo.today plus the hour and a colon;
            ' the minute is appended on the next statement. Neither is zero-padded, so 9:05
            ' becomes "9:5".
            Dim dat = sysInfo.today.Substring(0, 10) & " " & Date.Now.Hour & ":"

            ' Sending here means inserting one row into TBL_SMS holding the full text; the success
            ' message is shown once that insert returns.
            Dim comm As SqlCommand = New SqlCommand("INSERT INTO TBL_SMS (SmsText) VALUES (@SmsText)", DBYear)
            ' The label is picked by a string comparison: "13" is prefixed to txtDate.Text and the
            ' result compared with sysInfo.today. For example, "99/05/10" becomes "1399/05/10",
            ' which is greater than "1399/04/01", so the first label is chosen. This only orders
            ' dates correctly while both strings use the same fixed-width digit layout.
            comm.Parameters.AddWithValue("@SmsText", dat & Date.Now.Minute & " " & dc.Tables(2).Rows(0)(0).ToString & " " & smsText & " " & IIf(("13" & txtDate.Text) > sysInfo.today, "پیشفاکتور", " فاکتور شماره ") & " " & txtDate.Text & " " & dc.Tables(1).Rows(0)("Acc02NewName"))
            comm.ExecuteNonQuery()
            Class_Library.MessageBox.ShowMessage("پیام مورد نظر با موفقیت ارسال شد", Class_Library.MessageBox.MessageDlgType.Success)

        Catch ex As SqlClient.SqlException
            Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.Error)
        End Try


    End Sub


    Private Sub grdFactor_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles grdFactor.Navigate

    End Sub

    Private Sub txtEtebar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEtebar.Click

    End Sub

    Private Sub txtMabD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMabD.TextChanged

    End Sub

    ''' <summary>
    ''' Uses grdFactor.CurrentRowIndex as a row index into dtFactor, then opens ChangePrice modally
    ''' with that row's KalaCode.
    ''' </summary>
    Private Sub BtnChangePrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChangePrice.Click
        If dtFactor.Rows(grdFactor.CurrentRowIndex)("KalaCode") <> "" Then
            Dim ancp As New ChangePrice
            ancp.lbl_code.Text = dtFactor.Rows(grdFactor.CurrentRowIndex)("KalaCode")
            ancp.ShowDialog()
        End If
    End Sub

    Private Sub txtAcc2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAcc2.Load

    End Sub

    Private Sub grpRadif_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpRadif.Enter

    End Sub

    Private Sub txtDarsad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDarsad.TextChanged
    End Sub

    Private Sub txtMojodi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMojodi.Click

    End Sub

    Private Sub txtMojodi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMojodi.TextChanged

    End Sub

    ''' <summary>
    ''' Each tick swaps btnSanad between amber and red, using timer_color to remember the current
    ''' state. The interval is reset to 700 ms on every tick, so only the first tick uses the
    ''' designer-set interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Interval = 700
        If timer_color = True Then
            btnSanad.SchemeColor = MaskButton.Scheme.amber
            timer_color = False
        Else
            btnSanad.SchemeColor = MaskButton.Scheme.red
            timer_color = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Val turns a non-numeric account code into 0 before MandeCheck is called with the entered
    ''' date.
    ''' </summary>
    Private Sub txtDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.Leave
        MandeCheck(txtDate.Text, Val(txtAcc2.Text))
    End Sub

    Private Sub txtDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.Load

    End Sub

    Private Sub txtLastForosh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastForosh.Click

    End Sub

    Private Sub lblEtebar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEtebar.Click

    End Sub

    Private Sub txtMande_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMande.Click

    End Sub

    Private Sub lblchek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblchek.Click

    End Sub

    Private Sub pnl3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnl3.Paint

    End Sub

    Private Sub txtPorsantName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPorsantName.Click

    End Sub

    Private Sub txtDP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDP.Load
    End Sub

    ''' <summary>
    ''' Reads the POS connection setting from Config.IR in the startup folder. Any read failure
    ''' shows an error and ends the click.
    ''' </summary>
    Private Sub PCPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCPos.Click
        Dim zi As String

        Try
            zi = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Config.IR")
        Catch ex As Exception
            Class_Library.MessageBox.ShowMessage("تنظیم فایل Config.Ir با مشکل مواجه شد", Class_Library.MessageBox.MessageDlgType.Error)
            Exit Sub
        End Try

        Dim t As New PcPosFactory
        Dim Res As New PosResult
        Dim k As Boolean = False

        Try
            ' Text starting with COM or USB is passed whole to SetCom, and anything else to
            ' SetLan. Text shorter than three characters makes Substring throw, which the Catch
            ' below reports.
            If zi.Substring(0, 3) = "COM" Or zi.Substring(0, 3) = "USB" Then
                k = t.SetCom(zi)

            Else
                k = t.SetLan(zi)

            End If

        Catch ex As Exception
            Class_Library.MessageBox.ShowMessage("تنظیم دستگاه POS با مشکل مواجه شد", Class_Library.MessageBox.MessageDlgType.Error)

            Exit Sub
        End Try

        ' Both setup methods report readiness through their Boolean result; False stops the
        ' purchase before initialization.
        If k = False Then
            Class_Library.MessageBox.ShowMessage("دستگاه POS شما آماده بکار نمی باشد.", Class_Library.MessageBox.MessageDlgType.Error)
            Exit Sub
        End If

        ' Initializes the device with Farsi responses in async mode. The purchase amount is the
        ' total label converted by Money2Float and passed as a string.
        t.Initialization(SSP1126.PcPos.Infrastructure.ResponseLanguage.Farsi, "2", SSP1126.PcPos.Infrastructure.AsyncType.Async)
        Res = t.PcStarterPurchase(Class_Library.Functions.Money2Float(lblMabKol.Text).ToString, "", "", "", Nothing, Nothing, Nothing, -1, Nothing, -1)

    End Sub
    Private Sub txtDateModat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateModat.Load

    End Sub
End Class
End Namespace
