' Builds and shows or prints the Crystal Reports invoice for the current factor. OpenReport1 loads
' the factor and its customer into a DataSet and assembles an address string from the rows of the
' second result table. It then picks one report class from the standard, currency and unit-count
' flags and binds the result tables to report tables and subreports. It applies a fixed series of
' parameters and either prints directly or opens a viewer. The isArz, isEstandard, isEstandard2
' and is8Estandard flags are read throughout and are cleared before output, so each call starts
' with them false.
Imports Class_Library
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Data.SqlClient
Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

    Sub OpenReport1()
        Try

            Dim adr As SqlDataAdapter
            ' Tbl_Customer rows are matched by Cu_ID=ID in the WHERE clause, so the cross join
            ' acts as an inner join. IDFactor and CompanyID are bound as parameters. The
            ' KindFactor value is inlined from isArz.
            adr = New SqlDataAdapter("select Tbl_Factor.*,Tbl_Customer.Name,Tbl_Customer.HagCheck,Tbl_Customer.Fax,Tbl_Customer.Other,Tbl_Customer.E_mail," & _
                "St_GhestNo, St_NobatPardakht, St_Sat, St_TedadNo,F_Type,IsE_commerce,F_Economy from Tbl_Factor " & _
                "CROSS JOIN Tbl_Customer " & _
                "where IDFactor=@IDFactor And Tbl_Factor.CompanyID=@CompanyID AND Cu_ID=ID And Tbl_Factor.KindFactor=" & IIf(isArz, KindFaktor.Arz, KindFaktor.Factor) & "", DBYear)
            adr.SelectCommand.Parameters.AddWithValue("@IDFactor", F_Factor)
            adr.SelectCommand.Parameters.AddWithValue("@CompanyID", sysLogin.CompanyID)

            Dim DtSt As New DataSet

            Dim AddressTxt As String = ""
            Dim cntr As Integer = 0
            ' Every later step reads Tables(0) through Tables(4) and Rows(0) of this DataSet. If
            ' the fill yields fewer tables or no factor row, the outer Catch reports the
            ' exception.
            adr.Fill(DtSt)
            ' cntr counts every row, but only non-empty addresses are appended. For example, with
            ' rows A, empty and C the result is "=1=A>=3=C>" with cntr=3.
            For Each rowstore As DataRow In DtSt.Tables(1).Rows
                cntr += 1
                If rowstore.Item("Address").ToString <> "" Then AddressTxt += "=" + cntr.ToString + "=" + Trim(rowstore.Item("Address")) + ">"
            Next
            ' If no address was appended, cntr is reset to 0, so the F_Type branch below treats
            ' the case as having no addresses.
            If AddressTxt <> "" Then AddressTxt = "=ÂÏÑÓ;" + AddressTxt Else cntr = 0
            ' A different fixed suffix is appended depending on whether address printing or the
            ' 8cm standard layout is active.
            If Prn_Msg.rowStr("IsAddresPrn") Or is8Estandard Then
                AddressTxt += "=ÊäåÇ ÌåÊ ÇíäÌÇÏ ÏæáÊì Ç÷ÊÕÇÏí="
            Else
                AddressTxt += "=ÊäåÇ ÌåÊ ÇíäÌÇÏ ÏæáÊì Ç÷ÊÕÇÏí«"
            End If
            ' Only the listed F_Type codes get an extra prefix. When both IsFax and IsEmail are
            ' set, the ':' form is used for 0 or 1 addresses and the ';' form otherwise. When only
            ' one of them is set, a prefix is added only when cntr is 0.
            Select Case DtSt.Tables(0).Rows(0).Item("F_Type")
                Case 1, 4, 5, 6, 10, 13, 14, 15, 21
                    If Prn_Msg.rowStr("IsFax") AndAlso Prn_Msg.rowStr("IsEmail") Then
                        If cntr = 2 Or cntr = 3 Then
                            AddressTxt = "=ÂÏÑÓ;" + AddressTxt
                        ElseIf cntr = 1 Or cntr = 0 Then
                            AddressTxt = "=ÂÏÑÓ:" + AddressTxt
                        Else
                            AddressTxt = "=ÂÏÑÓ;" + AddressTxt
                        End If
                    ElseIf Prn_Msg.rowStr("IsEmail") Then
                        If cntr = 0 Then
                            AddressTxt = "=ÂÏÑÓ:" + AddressTxt
                        End If
                    ElseIf Prn_Msg.rowStr("IsFax") Then
                        If cntr = 0 Then AddressTxt = "=ÂÏÑÓ;" + AddressTxt
                    End If
            End Select


            Dim ReportType As ReportDocument
            Dim ParameterValues As New ParameterValues
            Dim ParameterDiscreteValue As New ParameterDiscreteValue
            ' If evaluates only the chosen branch, so only the selected report class in this
            ' expression is instantiated on each call.
            ReportType = If(is8Estandard, If(Prn_Msg.rowStr("PrintMoeen"), New انبار.rptStr8cmEstandardLeft, New انبار.rptStr8cmEstandard),
                             If(isEstandard, If(KindVahed.K_Vahed = 1, New انبار.rptStr1VEstandard, New انبار.rptStr2VEstandard),
                                 If(isEstandard2, If(KindVahed.K_Vahed = 1, New انبار.rptStr1VEstandard, New انبار.rptStr2VEstandard),
                             If(isArz, If(KindVahed.K_Vahed = 1, New انبار.rptStr1VArz, New انبار.rptStr2VArz),
                             If(Prn_Msg.rowStr("IsAddresPrn") And is8Estandard, If(Prn_Msg.rowStr("PrintMoeen"), New انبار.rptStr8cmEstandardLeft, New انبار.rptStr8cmEstandard),
                         If(KindVahed.K_Vahed = 1, If(Prn_Msg.rowStr("IsFani") And Prn_Msg.rowStr("MovaghatBar") = False, New انبار.rptStr1VFani,
                         If(Prn_Msg.rowStr("MovaghatBar") And Prn_Msg.rowStr("IsFani") = False, New انبار.rptStr1VDrsd,
                         If(Prn_Msg.rowStr("MovaghatBar") And Prn_Msg.rowStr("IsFani"), New انبار.rptStr1VFani_drsad,
                         New انبار.rptStr1V))), If(KindVahed.K_Vahed = 2, If(Prn_Msg.rowStr("MovaghatBar"), New انبار.rptStr2VDrsd, New انبار.rptStr2V), New انبار.rptStr3V)))))))
            ' Est holds the MandeHesab result only for non-currency, non-PishFactor invoices whose
            ' HesabCode is present. Otherwise it is 0. Because And does not short-circuit, all
            ' three conditions are evaluated.
            If DtSt.Tables(0).Rows(0).Item("HesabCode").ToString <> "" And Not isArz And Factor <> FactorKinds.PishFactor Then
                DtSt.Tables(0).Rows(0).Item("Est") = MandeHesab(DtSt.Tables(0).Rows(0).Item("HesabCode").ToString, DtSt.Tables(0).Rows(0).Item("Cu_ID"), F_Factor)
            Else
                DtSt.Tables(0).Rows(0).Item("Est") = 0
            End If
            ' The report's first table takes result set 1 (addresses) and its second takes result
            ' set 0 (factor and customer). The Subject and Kala subreports take sets 2 and 3.
            ReportType.Database.Tables(0).SetDataSource(DtSt.Tables(1))
            ReportType.Database.Tables(1).SetDataSource(DtSt.Tables(0))
            ReportType.OpenSubreport("Subject").SetDataSource(DtSt.Tables(2))
            ReportType.OpenSubreport("Kala").SetDataSource(DtSt.Tables(3))
            ' Only the standard layouts have a third report table. It is bound to result set 4.
            If isEstandard Or is8Estandard Then ReportType.Database.Tables(2).SetDataSource(DtSt.Tables(4))
            If isEstandard2 Or is8Estandard Then ReportType.Database.Tables(2).SetDataSource(DtSt.Tables(4))

            ' One ParameterDiscreteValue and one ParameterValues are reused for every parameter.
            ' Each later block clears the collection first, so each parameter receives a single
            ' value.
            ParameterDiscreteValue.Value = Prn_Msg.rowStr("Header")
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("BalaySar").ApplyCurrentValues(ParameterValues)
            ParameterDiscreteValue.Value = KindVahed.K_Float
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("Float").ApplyCurrentValues(ParameterValues)
            ' PinSize has its own Try so that an exception here is swallowed and the remaining
            ' parameters are still applied.
            Try
                ParameterDiscreteValue.Value = Prn_Msg.rowStr("PinSize")
                ParameterValues.Clear()
                ParameterValues.Add(ParameterDiscreteValue)
                ReportType.DataDefinition.ParameterFields("PinSize").ApplyCurrentValues(ParameterValues)
            Catch ex As Exception
                'ÇÍÊãÇáÇ ÊÚÑíÝ äÔÏå
            End Try
            ParameterDiscreteValue.Value = KindVahed.K_RGHM
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("RGHM").ApplyCurrentValues(ParameterValues)
            ' Economy and IranEcono receive fixed text joined with sysLogin fields only when
            ' sysLogin.Economy is non-empty. Otherwise they are empty.
            ParameterDiscreteValue.Value = IIf(sysLogin.Economy <> "", "ˆì ÇÞÊÕÇÏ ÕæÑÊ ÇãÑæÒ ÎæÏÏÇÑí ÇÒ ÎÑíÏÇÑ ãáí ÇÞÊÕÇÏ ˆÇÒÇÑ ÌãåæÑí ÇÓáÇãí ÈÑ ÇÓÇÓ ŞæÇäíä æ ŞæÑÑÇÊ ÏáÊ ÈæÏå ÇÓÊˆÏÇá ÇÓÊ." & sysLogin.Economy, "")
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("Economy").ApplyCurrentValues(ParameterValues)
            ParameterDiscreteValue.Value = IIf(sysLogin.Economy <> "", "Ìåä ÊáÇÔ æ ÊæÓÚå ÕäÚÊ ÏÑ ˆÇÒÇÑ ÇíÑÇä <img src='Media\Image\Economy.gif'>" & sysLogin.sabt, "")
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("IranEcono").ApplyCurrentValues(ParameterValues)
            ' For currency invoices and PishFactor, IsFax and IsEmail are forced to 0 whatever the
            ' print settings say.
            ParameterDiscreteValue.Value = IIf(isArz Or Factor = FactorKinds.PishFactor, 0, Prn_Msg.rowStr("IsFax"))
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("IsFax").ApplyCurrentValues(ParameterValues)
            ParameterDiscreteValue.Value = IIf(isArz Or Factor = FactorKinds.PishFactor, 0, Prn_Msg.rowStr("IsEmail"))
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("IsEmail").ApplyCurrentValues(ParameterValues)
            ParameterDiscreteValue.Value = Prn_Msg.rowStr("Header1")
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("Header1").ApplyCurrentValues(ParameterValues)
            ParameterDiscreteValue.Value = Prn_Msg.rowStr("Header2")
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("Footer").ApplyCurrentValues(ParameterValues)


            ParameterDiscreteValue.Value = AddressTxt
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("AddressTxt").ApplyCurrentValues(ParameterValues)


            ' The pieces are joined with '#'. With IsDate and EnDate both set the result is
            ' "shamsi#gregorian#time". With only IsDate it is "shamsi#time". With neither it is
            ' "".
            ParameterDiscreteValue.Value = IIf(Prn_Msg.rowStr("IsDate"), clsDate.ShamsiFullDate(DtSt.Tables(0).Rows(0).Item("F_Date").ToString), "") & IIf(Prn_Msg.rowStr("IsDate") And Prn_Msg.rowStr("EnDate"), "#", "") & IIf(Prn_Msg.rowStr("EnDate"), clsDate.ShToMi(DtSt.Tables(0).Rows(0).Item("F_Date").ToString), "") & IIf(Prn_Msg.rowStr("IsDate") Or Prn_Msg.rowStr("EnDate"), "#" + DtSt.Tables(0).Rows(0).Item("F_Time").ToString, "")
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("F_Date").ApplyCurrentValues(ParameterValues)

            ParameterDiscreteValue.Value = IIf(Prn_Msg.rowStr("IsCopyWrite"), sysLogin.CompanyName, "")
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("CopyRight").ApplyCurrentValues(ParameterValues)
            ' OtherRight receives "-" instead of an empty value when TmOtherDesign is off.
            If Prn_Msg.rowStr("TmOtherDesign") Then
                ParameterDiscreteValue.Value = Prn_Msg.rowStr("OtherRight")
            Else
                ParameterDiscreteValue.Value = "-"
            End If
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("OtherRight").ApplyCurrentValues(ParameterValues)

            '--------Qr Bar Code&Other Title
            ParameterDiscreteValue.Value = ""
            If Prn_Msg.rowStr("CaptionQr") Then ParameterDiscreteValue.Value = Prn_Msg.rowStr("CaptionQr1")
            ParameterValues.Clear()
            ParameterValues.Add(ParameterDiscreteValue)
            ReportType.DataDefinition.ParameterFields("QRBARCODE").ApplyCurrentValues(ParameterValues)

            ' All selection and binding steps that read these flags have already run, so clearing
            ' them here returns the next call to the default layout.
            isArz = False
            isEstandard = False
            isEstandard2 = False
            is8Estandard = False
            Dim frmReport As New sysViewReport("Page1" & F_Factor)
            frmReport.CrView.ReportSource = ReportType
            If Prn_Msg.rowStr("IsAutoPrint") Or Prn_Msg.rowStr("PrintDirect") Then
                ' The arguments are copies, collated, start page and end page. Only page 1 is
                ' printed, twice when IsPrintQty is set and once otherwise.
                ReportType.PrintToPrinter(IIf(Prn_Msg.rowStr("IsPrintQty"), 2, 1), True, 1, 1)
                ' Any failure of this command is ignored so that printing still completes
                ' normally.
                Try
                    Dim Cm As New SqlCommand("Page1" & F_Factor, DBYear)
                    Cm.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                frmReport.Dispose()
                frmReport = Nothing
            Else
                ' The viewer title is factorName and the invoice number joined by "-". ShowDialog
                ' blocks until the viewer closes.
                frmReport.Text = factorName & "-" & txtNo.Text
                frmReport.ShowDialog()
                frmReport.Dispose()
                frmReport = Nothing

            End If
            ' The report is closed and disposed only after printing finishes or the modal viewer
            ' is dismissed, so the viewer never holds a disposed document.
            ReportType.Close()
            ReportType.Dispose()
            ' EndLoadReport runs on both the success path and the error path, and indxRpt is
            ' cleared each time.
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing
        Catch ex As Exception
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing
            ' Any exception from loading, binding or printing ends here. Its message is shown in a
            ' critical message box and no report is displayed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "«Œ ·«·")
        End Try

    End Sub

End Class
End Namespace
