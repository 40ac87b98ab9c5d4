' Builds and shows a print preview of the current service record, and queues a text message about
' that record to its customer. OpenReport runs a stored procedure keyed by the record number into
' a report and sets five report parameters from the print settings in Prn_Msg. It ends the
' report-loading indicator before opening the modal viewer, and on failure as well. btnSMS_Click
' reads the customer's mobile number and a document number, builds the message with the customer's
' balance, and passes everything as one slash-delimited string to spi_SMS.
Imports System.Data.SqlClient
Imports Class_Library
Namespace الماس
Partial Public Class cbnKhadamat
    Inherits clsForm

#Region "Declarations"
    Private Enum FormStatus
        Show = 0
        [New] = 1
        Edit = 2
    End Enum
    Public Enum frmName
        Khadamat = 0
        RecycleKh = 1
    End Enum
#End Region

    Sub OpenReport()
        Try
            Dim ds As New DataSet
            Dim rpt As New نقد_و_بانک.rptCbnKhadamat()
            Dim crParameterValues As New CrystalDecisions.Shared.ParameterValues
            Dim CrParameterDiscreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
            ' The procedure is keyed only by the record number in txtNo, and only the first result
            ' table is bound to the report.
            Dim da As New SqlDataAdapter("Exec rptCbnKhadamat @No", DBYear)
            da.SelectCommand.Parameters.AddWithValue("@No", txtNo.Text)


            da.Fill(ds)
            rpt.Database.Tables(0).SetDataSource(ds.Tables(0))

            ' The date part appears only when showTarikh is set, but the print-time part appears
            ' when either flag is set. So ShowDateTime alone gives just the time text, and both
            ' flags off give an empty string.
            CrParameterDiscreteValue.Value = IIf(Prn_Msg.rowStr.Item("showTarikh"), clsDate.ShToMi(GetDate()), "") & _
                IIf(Prn_Msg.rowStr.Item("ShowDateTime") Or Prn_Msg.rowStr.Item("showTarikh"), "ساعت چاپ: " & clsGeneralModule.DateTime(), "")
            crParameterValues.Add(CrParameterDiscreteValue)
            ' The same value and collection objects are reused for every parameter below, so each
            ' block clears the collection and sets Value before adding and applying.
            rpt.DataDefinition.ParameterFields.Item("prmDateTime").ApplyCurrentValues(crParameterValues)

            CrParameterDiscreteValue.Value = IIf(Prn_Msg.rowCbn.Item("ShowHead"), sysLogin.CompanyName, "")
            crParameterValues.Clear()
            crParameterValues.Add(CrParameterDiscreteValue)
            rpt.DataDefinition.ParameterFields.Item("prmTitle").ApplyCurrentValues(crParameterValues)

            ' This passes the K_Float setting of KindVahed through to the report unchanged.
            CrParameterDiscreteValue.Value = KindVahed.K_Float
            crParameterValues.Clear()
            crParameterValues.Add(CrParameterDiscreteValue)
            rpt.DataDefinition.ParameterFields.Item("prmKindVahed").ApplyCurrentValues(crParameterValues)

            ' Each caption is sent only when its matching flag in rowCbnKh is on; otherwise an
            ' empty string goes to the report.
            If Prn_Msg.rowCbnKh.Item("Label") Then
                CrParameterDiscreteValue.Value = Prn_Msg.rowCbnKh.Item("CappLabel")
            Else
                CrParameterDiscreteValue.Value = ""
            End If
            crParameterValues.Clear()
            crParameterValues.Add(CrParameterDiscreteValue)
            rpt.DataDefinition.ParameterFields.Item("prmCaptionLabel").ApplyCurrentValues(crParameterValues)

            If Prn_Msg.rowCbnKh.Item("EName") Then
                CrParameterDiscreteValue.Value = Prn_Msg.rowCbnKh.Item("CappEName")
            Else
                CrParameterDiscreteValue.Value = ""
            End If
            crParameterValues.Clear()
            crParameterValues.Add(CrParameterDiscreteValue)
            rpt.DataDefinition.ParameterFields.Item("prmCaptionEName").ApplyCurrentValues(crParameterValues)

            Dim FView As New sysViewReport("")
            FView.CrView.ReportSource = rpt
            FView.Text = "چاپ اسناد نقد و بانک / خدمات"
            ' The loading indicator is ended before ShowDialog, because ShowDialog blocks until
            ' the viewer closes. The catch block repeats this so the indicator also ends when
            ' building the report fails.
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing
            FView.ShowDialog()
            FView.Dispose()
            FView = Nothing
            rpt.Dispose()
        Catch ex As Exception
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "پیغام")
        End Try
        ' This runs after both the normal path and the failure path.
        newThread = Nothing
    End Sub

    Private Sub btnSMS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSMS.Click
        Try
            Dim ds1 As New DataSet
            ' The procedure returns two tables: table 0 supplies DocNo and table 1 supplies the
            ' mobile number.
            Dim da As New SqlDataAdapter("Exec spr_sysMoshtari @KhNo,@Moshtari", DBYear)
            da.SelectCommand.Parameters.AddWithValue("@KhNo", Kh_No)
            da.SelectCommand.Parameters.AddWithValue("@Moshtari", txtMoshtari.Text)
            da.Fill(ds1)
            ' Table 1 row 0 holds the customer's mobile number, and a missing or empty value stops
            ' here before anything is queued.
            If ds1.Tables(1).Rows.Count = 0 OrElse ds1.Tables(1).Rows(0).Item(0).ToString = "" Then
                MessageBox.ShowMessage("شماره همراه مشتری تعریف نشده است.", MessageBox.MessageDlgType.Alert)
                Exit Sub
            End If
            ' The balance comes from MandeHesab, using the customer key kept in txtMoshtari.Tag
            ' and the record date.
            Dim Message As String = "خدمات مورد نیاز همکارتان به شماره ثبت " & txtNo.Text & " در تاریخ " & txtDate.Text & _
                                            " ثبت گردیده است." & vbCrLf & "مدیریت پرسنل: " & ds1.Tables(0).Rows(0).Item("DocNo") & _
                                            vbCrLf & "مانده همکار: " & MandeHesab(txtMoshtari.Tag, txtDate.Text)

            ' The first ten characters of today's date are joined with the current hour, and the
            ' minute is added in the parameter below.
            Dim strDate As String = clsGeneralModule.sysInfo.today.Substring(0, 10) & "/" & Date.Now.Hour & "/"
            Dim cmmnd As New SqlCommand("exec spi_SMS @Info", DBYear)
            ' The field order is: date, hour, minute, mobile, message, flag, record date, DocNo,
            ' then a fixed 7. The flag is "0" when the record date text sorts after today's date
            ' text, and "2" otherwise, for example when the two are equal.
            cmmnd.Parameters.AddWithValue("@Info", strDate & Date.Now.Minute & "/" & ds1.Tables(1).Rows(0).Item(0).ToString & "/" & Message & "/" & _
                                                      IIf(txtDate.Text > clsGeneralModule.sysInfo.today, "0", "2") & "/" & txtDate.Text & "/" & _
                                                    ds1.Tables(0).Rows(0).Item("DocNo") & "/7")
            cmmnd.ExecuteNonQuery()
            MessageBox.ShowMessage("پیام ارسالی برای مشتری موفقیت آمیز بود.", MessageBox.MessageDlgType.Infomation)
        Catch ex As SqlException
            MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Alert)
        End Try
    End Sub

    Private Sub cbnKhadamat_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.LocationChanged

    End Sub

End Class
End Namespace
