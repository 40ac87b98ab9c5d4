' Builds a stored-procedure call from the form's current values, fills a DataSet, and binds its
' first two result sets to one of four report layouts. The layout is chosen by KindVahed.K_Vahed
' and by the same Prn_Msg flag that chooses the procedure. It then fills the report's parameter
' fields from sysLogin and Prn_Msg, and either prints the report or shows it in a modal viewer.
' hIndxRpt is passed to frmMain.EndLoadReport and cleared on both the success path and the error
' path.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports Class_Library

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

    Public Sub OpenReportHavale()
        Try
            ' The MoavenBarname() flag picks the procedure name here and the report class below,
            ' so the data and the layout stay paired. The argument after "0" is concatenated with
            ' F_Factor, so F_Factor 25 gives 025.
            Dim cmd As New SqlDataAdapter("EXEC " & IIf(Prn_Msg.rowStr("MoavenBarname()"), "Sh_HavaleFani", "Sh_Havale") & " " & "6" & "," & "11" & "," & F_Factor & "," & "'" & IIf(isArz, "HavaleArz", "HavaleFani") & "','" & "Str_TotalCount" & "','" & F_Factor & "','" & "Str_Info" & F_Factor & "'," & F_Factor & "," & "0" & F_Factor & "," & sysLogin.CompanyID, DBYear)
            Dim ds As New DataSet, filter As String = ""
            Dim x As Integer = 0

            ' Fill adds one table per result set. The code below needs at least two.
            cmd.Fill(ds)

            Dim paramvalues As New CrystalDecisions.Shared.ParameterValues
            Dim paramvalue As New ParameterDiscreteValue
            ' K_Vahed 1 picks the Fani or plain variant by flag, 2 picks the two-unit layout, and
            ' any other value, 0 included, picks the three-unit layout.
            Dim rpt As ReportDocument = If(KindVahed.K_Vahed = 1, _
                                            If(Prn_Msg.rowStr("MoavenBarname()"), CType(New انبار.rptStr1VHavaleFani, ReportDocument), New انبار.rptStr1VHavale), _
                                            If(KindVahed.K_Vahed = 2, CType(New انبار.rptStr2VHavale, ReportDocument), New انبار.rptStr3VHavale))

            ' The tables are crossed: report table 0 takes the second result set, and report table
            ' 1 takes the first.
            rpt.Database.Tables(0).SetDataSource(ds.Tables(1))
            rpt.Database.Tables(1).SetDataSource(ds.Tables(0))

            ' One ParameterDiscreteValue is reused for every field. Each later field clears
            ' paramvalues first, so it receives exactly one value.
            paramvalue.Value = IIf(sysLogin.Economy <> "", "شماره اقتصادی : " & sysLogin.Economy, "")
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("PARA_EconomyCode").ApplyCurrentValues(paramvalues)

            paramvalue.Value = IIf(sysLogin.sabt <> "", "ثبت : " & sysLogin.sabt, "")
            paramvalues.Clear()
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("PARA_Sabt").ApplyCurrentValues(paramvalues)

            paramvalue.Value = Prn_Msg.rowStr("StrExtraInfo")
            paramvalues.Clear()
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("strExtraInfo").ApplyCurrentValues(paramvalues)

            paramvalue.Value = Prn_Msg.rowStr("StrVahed")
            paramvalues.Clear()
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("PARA_VAHED").ApplyCurrentValues(paramvalues)
            paramvalue.Value = KindVahed.K_RGHM
            paramvalues.Clear()
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("PARA_RGHM").ApplyCurrentValues(paramvalues)
            paramvalue.Value = Prn_Msg.rowStr("StrVahedFa")
            paramvalues.Clear()
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("PARA_FormName").ApplyCurrentValues(paramvalues)

            ' IIf evaluates every argument, so row 0 is read even when both flags are false, and
            ' an empty first table raises an error that goes to Catch. If both flags are true, the
            ' result is the Shamsi date, a line break, the ShToMi date, a line break and
            ' VCR_Barname. If only StrBarname is true, the ShToMi date is left out.
            paramvalue.Value = _
               IIf(Prn_Msg.rowStr("StrBarname"), clsDate.ShamsiFullDate(ds.Tables(0).Rows(0)("DAT_FromDate").ToString), "") & _
               IIf(Prn_Msg.rowStr("StrBarname") _
               And Prn_Msg.rowStr("StrFromDate"), ChrW(13) & "     ", "") & _
               IIf(Prn_Msg.rowStr("StrFromDate"), clsDate.ShToMi(ds.Tables(0).Rows(0)("DAT_FromDate").ToString), "") & _
               IIf(Prn_Msg.rowStr("StrBarname") _
               Or Prn_Msg.rowStr("StrFromDate"), ChrW(13) & "     " & ds.Tables(0).Rows(0)("VCR_Barname").ToString, "")
            paramvalues.Clear()
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("PARA_Barname").ApplyCurrentValues(paramvalues)

            paramvalue.Value = IIf(Prn_Msg.rowStr("StrNameSherkat"), sysLogin.CompanyName, "")
            paramvalues.Clear()
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("PARA_NameSherkat").ApplyCurrentValues(paramvalues)

            If Prn_Msg.rowStr("StrTarikhTanzimFa") Then
                paramvalue.Value = Prn_Msg.rowStr("StrTarikhTanzimVa")
            Else
                ' A single space, not an empty string.
                paramvalue.Value = " "
            End If
            paramvalues.Clear()
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("PARA_BrkTanzim").ApplyCurrentValues(paramvalues)

            paramvalue.Value = ""
            If Prn_Msg.rowStr("StrTanzimKonandeFa") Then
                paramvalue.Value = Prn_Msg.rowStr("StrTanzimKonandeVa")
            End If
            paramvalues.Clear()
            paramvalues.Add(paramvalue)
            rpt.DataDefinition.ParameterFields("PARA_TanzimKonandeFa").ApplyCurrentValues(paramvalues)

            Dim TempFrmHavale As New sysViewReport("گزارش هواله انبار " & CStr(F_Factor))
            TempFrmHavale.CrView.ReportSource = rpt

            ' This runs before printing or the modal dialog, so it is released before output
            ' starts.
            frmMain.EndLoadReport(hIndxRpt)
            hIndxRpt = Nothing

            If Prn_Msg.rowStr("ChkPrnFa") Then
                ' The arguments are one copy, collated, from page 1 to page 1.
                rpt.PrintToPrinter(1, True, 1, 1)
                TempFrmHavale.Dispose()
                TempFrmHavale = Nothing
            Else
                ' KharidKala gets a fixed title, HavaleAnbar and HavaleMasraf get no prefix, and
                ' any other kind gets the print prefix, all followed by factorName and the number.
                TempFrmHavale.Text = IIf(Factor = FactorKinds.KharidKala, "فاکتور خرید کالا", IIf(Factor = FactorKinds.HavaleAnbar Or Factor = FactorKinds.HavaleMasraf, "", "چاپ سند ")) & factorName & " " & txtNo.Text
                TempFrmHavale.ShowDialog()
                TempFrmHavale.Dispose()
                TempFrmHavale = Nothing
            End If
            ' The report is closed only after the viewer has been disposed.
            rpt.Close()
            rpt.Dispose()
        Catch ex As Exception
            ' No message is shown here, and nothing is displayed or printed.
            frmMain.EndLoadReport(hIndxRpt)
            hIndxRpt = Nothing
        End Try
    End Sub

End Class
End Namespace
