' Builds a warehouse invoice report for the current F_Factor record, then prints it or shows it.
' It runs one batch of five SELECT statements into a DataSet and builds a footer note from the
' detail rows and the print-settings row Prn_Msg. It then picks one Crystal Reports class from the
' flags isA5, is8Estandard, isEstandard, isEstandard2 and isArz and from KindVahed.K_Vahed, and
' binds the tables and parameter fields to it. Those format flags are cleared after binding, so
' the caller must set them again before each call. The report either goes to the printer or opens
' in a modal sysViewReport window, and it is closed in the Finally block whenever it was created.
Imports Class_Library
Imports CrystalDecisions.CrystalReports.Engine

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm
    ''' <summary>
    ''' F_Factor must identify an existing F_Factor row, because the code reads Tables(0).Rows(0)
    ''' with no check. If the row is missing, the exception ends in the Catch block's message box.
    ''' </summary>
    Public Sub OpenReport()
        Dim dst As DataSet
        Dim dp As SqlClient.SqlDataAdapter
        Dim ShowCommand As String
        ' Starts as Nothing so the Finally block can tell whether a report object was ever
        ' constructed.
        Dim rpt As ReportDocument = Nothing

        Try
            ' Both branches build the same batch; the only difference is the constant Num_Command
            ' column, which is 2 here and 1 in the Else branch.
            If is8Estandard Then
                ' The result tables come back in this order: Tables(0) is the header row from
                ' F_Factor, Tables(1) the detail lines, Tables(2) and Tables(3) the two request
                ' sets, and Tables(4) the standard rows for the logged-in company. CompanyName is
                ' a real column only when Mosha is set; otherwise it is an empty literal. Mandeh
                ' is a placeholder 0 that is overwritten later.
                ShowCommand = "select 2 as Num_Command," _
                               & IIf(Prn_Msg.rowStr("Mosha"), "m.CompanyName", "''") _
                               & " as CompanyName" _
                               & ",m.Moadi,m.Address,m.code,m.id,m.Command,m.ClientCode,0 as Mandeh" _
                               & ",m.Tarikh,m.Saat" _
                               & " from F_Factor m" _
                               & " where m.id=" _
                               & F_Factor _
                               & " select m.NumDoc,m.code,m.Masraf,m.Amount" _
                               & "," _
                               & IIf(isArz, "m.PriceUnitArz", "m.PriceUnitMoadi") _
                               & " as PriceUnit,m.Tozihat as Tozihat1" _
                               & " from F_FactorDetail m" _
                               & " where m.F_Factor=" _
                               & F_Factor _
                               & vbCrLf _
                               & "select * from F_FactorRequest m where m.F_Factor=" _
                               & F_Factor _
                               & " select * from F_FactorRequest2 m where m.F_Factor=" _
                               & F_Factor _
                               & " select * from F_FactorEstandard m where" _
                               & " m.F_Factor=" _
                               & F_Factor _
                               & " and m.CompanyID=" _
                               & sysLogin.CompanyID
            Else
                ShowCommand = "select 1 as Num_Command," _
                               & IIf(Prn_Msg.rowStr("Mosha"), "m.CompanyName", "''") _
                               & " as CompanyName" _
                               & ",m.Moadi,m.Address,m.code,m.id,m.Command,m.ClientCode,0 as Mandeh" _
                               & ",m.Tarikh,m.Saat" _
                               & " from F_Factor m" _
                               & " where m.id=" _
                               & F_Factor _
                               & " select m.NumDoc,m.code,m.Masraf,m.Amount" _
                               & "," _
                               & IIf(isArz, "m.PriceUnitArz", "m.PriceUnitMoadi") _
                               & " as PriceUnit,m.Tozihat as Tozihat1" _
                               & " from F_FactorDetail m" _
                               & " where m.F_Factor=" _
                               & F_Factor _
                               & vbCrLf _
                               & "select * from F_FactorRequest m where m.F_Factor=" _
                               & F_Factor _
                               & " select * from F_FactorRequest2 m where m.F_Factor=" _
                               & F_Factor _
                               & " select * from F_FactorEstandard m where" _
                               & " m.F_Factor=" _
                               & F_Factor _
                               & " and m.CompanyID=" _
                               & sysLogin.CompanyID
            End If

            ' Fill opens and closes the DBYear connection itself when it is closed, and creates
            ' one DataTable per SELECT in the batch.
            dp = New SqlClient.SqlDataAdapter(ShowCommand, DBYear)
            dst = New DataSet

            Dim Tozihat2 As String = ""
            Dim CountDoc As Integer = 0
            dp.Fill(dst)
            ' CountDoc counts every detail row, not only those that have a NumDoc, so the
            ' numbering follows row position. For example, rows with NumDoc "A", "", "C" give " 1:
            ' A,  3: C, " and CountDoc 3.
            For Each rw As DataRow In dst.Tables(1).Rows
                CountDoc += 1
                If rw("NumDoc").ToString <> "" Then Tozihat2 &= " " & CountDoc & ": " & Trim(rw("NumDoc")) & ", "
            Next

            ' When no row has a NumDoc, CountDoc is reset to 0, so the layout checks below treat
            ' the invoice as having no referenced documents even if it has lines.
            If Tozihat2 <> "" Then
                Tozihat2 = " : اسناد موجود در سيستم به پشت اين سند ارجاع شده اند   " & Tozihat2
            Else
                CountDoc = 0
            End If

            ' Sets the footer suffix. A5 adds nothing; the Tozihat flag or the 8 cm standard
            ' layout adds the fixed Persian sentence; any other case adds two spaces.
            If isA5 Then
                Tozihat2 &= ""
            ElseIf Prn_Msg.rowStr("Tozihat") Or is8Estandard Then
                Tozihat2 &= " هر گونه تغییر در اقلام و مبالغ مندرج در این شناسنامه بایستی تایید کارشناسی مالی شرکت را با خود همراه داشته باشد."
            Else
                Tozihat2 &= "  "
            End If

            ' Leading padding is added only for the listed Command codes; any other code leaves
            ' Tozihat2 unchanged. For example, with Mosha and Tozihat both set, CountDoc 1 gives a
            ' CrLf plus two spaces, while CountDoc 4 gets the same line-feed and letter prefix as
            ' 2 or 3.
            Select Case dst.Tables(0).Rows(0).Item("Command")
                Case 1, 4, 5, 6, 10, 13, 14, 15, 21
                    If Prn_Msg.rowStr("Mosha") AndAlso Prn_Msg.rowStr("Tozihat") Then
                        If CountDoc = 2 Or CountDoc = 3 Then
                            Tozihat2 = vbLf & "آ" & vbLf & Tozihat2
                        ElseIf CountDoc = 1 Or CountDoc = 0 Then
                            Tozihat2 = vbCrLf & "  " & Tozihat2
                        Else
                            Tozihat2 = vbLf & "آ" & vbLf & Tozihat2
                        End If
                    Else
                        ' With Tozihat set but not Mosha, the fixed Persian line is prepended only
                        ' when no referenced documents were found.
                        If Prn_Msg.rowStr("Tozihat") Then
                            If CountDoc = 0 Then
                                Tozihat2 = vbCrLf & " + تحويل كالاهاي اين سند را مشاهده نماييد" & Tozihat2
                            End If
                        Else
                            ' With neither flag set, this case does nothing. The prefix is added
                            ' only when Mosha is set and CountDoc is 0.
                            If CBool(Prn_Msg.rowStr("Mosha")) AndAlso CountDoc = 0 Then
                                Tozihat2 = vbLf & "آ" & vbLf & Tozihat2
                            End If
                        End If
                    End If
            End Select
            ' One discrete value and one collection are reused for every parameter field. Each
            ' later assignment is followed by Clear and Add, so each ApplyCurrentValues call
            ' receives exactly one value.
            Dim params As CrystalDecisions.Shared.ParameterValues = New CrystalDecisions.Shared.ParameterValues
            Dim pDisVal As CrystalDecisions.Shared.ParameterDiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' If evaluates only the chosen branch, so only the selected report object in this
            ' expression is constructed on each call.
            rpt = If(isA5, New انبار.rptStr1V_A5, _
                    If(is8Estandard, _
                        If(Prn_Msg.rowStr("BarCode"), If(Prn_Msg.rowStr("Tozihat"), New انبار.rptStr8cmEstandardLeftt, New انبار.rptStr8cmEstandardLeft), If(Prn_Msg.rowStr("Tozihat"), New انبار.rptStr8cmEstandardt, New انبار.rptStr8cmEstandard)), _
                        If(isEstandard, If(KindVahed.K_Vahed = 1, New انبار.rptStr1VEstandard, If(KindVahed.K_Vahed = 3, New انبار.rptStr3VEstandard, New انبار.rptStr2VEstandard)), _
                            If(isEstandard2, If(KindVahed.K_Vahed = 1, New انبار.rptStr1VEstandard2, If(KindVahed.K_Vahed = 3, New انبار.rptStr3VEstandard2, New انبار.rptStr2VEstandard2)), _
                                If(isArz, If(KindVahed.K_Vahed = 1, New انبار.rptStr1VArz, New انبار.rptStr2VArz), _
                                        If(KindVahed.K_Vahed = 1, _
                                            If(Prn_Msg.rowStr("KiloGram") And Prn_Msg.rowStr("Tozihat") = False, New انبار.rptStr1VFani, _
                                                If(Prn_Msg.rowStr("Tozihat") And Prn_Msg.rowStr("KiloGram") = False, New انبار.rptStr1VDrsd, _
                                                    If(Prn_Msg.rowStr("Tozihat") And Prn_Msg.rowStr("KiloGram"), New انبار.rptStr1VFani_drsad, New انبار.rptStr1V))), _
                                            If(KindVahed.K_Vahed = 2, If(Prn_Msg.rowStr("Tozihat"), New انبار.rptStr2VDrsd, New انبار.rptStr2V), New انبار.rptStr3V)))))))

            ' Mandeh is written into the header DataTable before binding, so the report sees the
            ' computed balance. It is computed only when there is a client code, the invoice is
            ' not Arz and it is not a PishFactor; otherwise it is 0.
            If dst.Tables(0).Rows(0).Item("ClientCode").ToString <> "" And Not isArz And Not Factor = FactorKinds.PishFactor Then
                dst.Tables(0).Rows(0).Item("Mandeh") = MandeHesab(dst.Tables(0).Rows(0).Item("ClientCode"), dst.Tables(0).Rows(0).Item("Code"), F_Factor)
            Else
                dst.Tables(0).Rows(0).Item("Mandeh") = 0
            End If

            ' Report table 0 takes the detail rows and report table 1 the header, which is the
            ' reverse of the query order. The subreport names must exist in whichever report class
            ' was chosen, or the call throws into the Catch block.
            rpt.Database.Tables(0).SetDataSource(dst.Tables(1))

            rpt.Database.Tables(1).SetDataSource(dst.Tables(0))
            rpt.OpenSubreport("Request_subReport").SetDataSource(dst.Tables(2))
            rpt.OpenSubreport("Request_subReport2").SetDataSource(dst.Tables(3))

            ' Only the standard layouts get the standard rows bound to report table 2; every other
            ' layout leaves that table unbound.
            If isEstandard Or is8Estandard Then rpt.Database.Tables(2).SetDataSource(dst.Tables(4))
            If isEstandard2 Or is8Estandard Then rpt.Database.Tables(2).SetDataSource(dst.Tables(4))

            pDisVal.Value = Prn_Msg.rowStr("Dar_Attention")
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Dar_Attention").ApplyCurrentValues(params)

            pDisVal.Value = KindVahed.K_Float
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Txt_TedadMavad").ApplyCurrentValues(params)
            ' Has its own Try with an empty Catch, so a report class without a Tedad_Mavad field
            ' still goes on to the remaining parameters.
            Try
                pDisVal.Value = Prn_Msg.rowStr("Tedad_Mavad")
                params.Clear()
                params.Add(pDisVal)
                rpt.DataDefinition.ParameterFields("Tedad_Mavad").ApplyCurrentValues(params)
            Catch ex1 As Exception
            End Try

            pDisVal.Value = KindVahed.K_RGHM
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Txt_Vaziat").ApplyCurrentValues(params)

            ' The Persian label is added only when a value exists; an empty Economy or sabt gives
            ' an empty parameter, so no label appears.
            pDisVal.Value = IIf(sysLogin.Economy <> "", "شناسه اقتصادي:" & sysLogin.Economy, "")
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Shnase_Eqtesadi").ApplyCurrentValues(params)

            pDisVal.Value = IIf(sysLogin.sabt <> "", "شماره ثبت:" & sysLogin.sabt, "")
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Shomare_sabt").ApplyCurrentValues(params)

            ' For Arz invoices or a PishFactor, GheymateKol and ShowPrice are forced to 0.
            ' Otherwise they take the KiloGram and Tozihat flags.
            pDisVal.Value = IIf(isArz Or Factor = FactorKinds.PishFactor, 0, Prn_Msg.rowStr("KiloGram"))
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("GheymateKol").ApplyCurrentValues(params)

            pDisVal.Value = IIf(isArz Or Factor = FactorKinds.PishFactor, 0, Prn_Msg.rowStr("Tozihat"))
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("ShowPrice").ApplyCurrentValues(params)

            pDisVal.Value = Prn_Msg.rowStr("Title")
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Txt_Title").ApplyCurrentValues(params)

            pDisVal.Value = Prn_Msg.rowStr("TitleDown")
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Titledown").ApplyCurrentValues(params)

            pDisVal.Value = Tozihat2
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Tozihat2").ApplyCurrentValues(params)

            ' With Date set and Time not set, the result is the Shamsi full date, a space and
            ' Saat. With both set, it is the date, a space, ShToMi of Tarikh, a space and Saat.
            ' With neither set, it is an empty string.
            pDisVal.Value = IIf(Prn_Msg.rowStr("Date"), clsDate.ShamsiFullDate(dst.Tables(0).Rows(0).Item("Tarikh").ToString), "") _
                            & IIf(Prn_Msg.rowStr("Date") And Prn_Msg.rowStr("Time"), " ", "") _
                            & IIf(Prn_Msg.rowStr("Time"), clsDate.ShToMi(dst.Tables(0).Rows(0).Item("Tarikh").ToString), "") _
                            & IIf(Prn_Msg.rowStr("Date") Or Prn_Msg.rowStr("Time"), " " & dst.Tables(0).Rows(0).Item("Saat").ToString, "")
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("ShowDate").ApplyCurrentValues(params)

            pDisVal.Value = IIf(Prn_Msg.rowStr("ShowCompany"), sysLogin.CompanyName, "")
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Spr").ApplyCurrentValues(params)

            ' When ShowNote is off, Txt_Note falls back to the fixed Persian word.
            If Prn_Msg.rowStr("ShowNote") Then
                pDisVal.Value = Prn_Msg.rowStr("Note")
            Else
                pDisVal.Value = " شماره "
            End If
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Txt_Note").ApplyCurrentValues(params)

            ' Txt_Attention stays empty unless ShowAttention is set.
            pDisVal.Value = ""
            If Prn_Msg.rowStr("ShowAttention") Then
                pDisVal.Value = Prn_Msg.rowStr("Attention")
            End If
            params.Clear()
            params.Add(pDisVal)
            rpt.DataDefinition.ParameterFields("Txt_Attention").ApplyCurrentValues(params)

            ' These flags are reset only on success. If an exception happens earlier, they stay
            ' set and the next call reuses the same layout unless the caller changes them.
            isArz = False
            isEstandard = False
            isEstandard2 = False
            is8Estandard = False

            ' The same text is used as the viewer caption key and, after printing, as the command
            ' text run against DBYear.
            Dim FShow As New sysViewReport("rpt Factor " & CStr(F_Factor))
            FShow.CrView.ReportSource = rpt
            ' Ends the loading indicator before printing or showing the report. The Catch block
            ' calls it too; if the failure comes after this call, it passes Nothing.
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing
            ' When printing, the viewer is created and then disposed without ever being shown.
            If Prn_Msg.rowStr("Print") Or Prn_Msg.rowStr("printall") Then
                ' Prints 2 collated copies when FaktorMotefaregeh is set, otherwise 1. All pages
                ' are printed.
                rpt.PrintToPrinter(IIf(Prn_Msg.rowStr("FaktorMotefaregeh"), 2, 1), True, 0, 0)
                ' Any error from running the command after printing is ignored, so a failure here
                ' never reaches the message box.
                Try
                    Dim cmdPrint As New SqlClient.SqlCommand("rpt Factor " & CStr(F_Factor), DBYear)
                    Call cmdPrint.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                FShow.Dispose()
                FShow = Nothing

            Else
                ' The caption comes from factorName and the form's txtNo. ShowDialog blocks until
                ' the window closes, so rpt stays open while it is displayed.
                FShow.Text = factorName & " شماره " & txtNo.Text
                FShow.ShowDialog()
                FShow.Dispose()
                FShow = Nothing
            End If

        Catch Ex As Exception
            ' Reports any failure from querying, binding or printing in a critical message box
            ' instead of letting it propagate to the caller.
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "خطا")
        Finally
            ' Runs on both success and failure. It is safe to close here only because printing and
            ' ShowDialog have both finished before this point.
            If rpt IsNot Nothing Then
                rpt.Close()
                rpt.Dispose()
            End If
        End Try
    End Sub
End Class
End Namespace
