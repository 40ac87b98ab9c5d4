' Loads an existing invoice header and its rows into the form, or resets the form for a new one,
' and supplies the next serial and default warehouse account. CopyFactor reads one header row
' through a data reader, closes it, and then fills dtFactor and dtKA through an adapter on the
' same DBYear connection. NewSanad sets the form-level state (F_Factor, inEdit, the money labels,
' the percentage fields) back to its new-document values. It then pulls defaults from the Prn_Msg
' settings row, MaxSerial and CheckForAnbarCount. Both paths end by calling the account Leave
' handlers so that the dependent name fields are refilled.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Drawing.Printing
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Imports Class_Library.Decryption
Imports Class_Library.Functions
Imports SSP1126.PcPos.Net2


Namespace الماس


Partial Public Class strFactor
    Inherits الماس.clsForm

    ''' <summary>
    ''' The source table depends on mode. Recycle-bin mode reads deleted row R_No from F1 plus
    ''' F_Factor. If factor is true it reads the F2INF row for F_Factor. Otherwise it reads table
    ''' F2I plus no, filtered by fKind. Only the first returned row is used.
    ''' </summary>
    Private Sub CopyFactor(ByVal no As Integer, ByVal factor As Boolean)
        Dim cmd As New SqlCommand("", DBYear)
        If Me._IsRecycleBin Then
            cmd.CommandText = "SELECT * " & _
                    "FROM         F1" & F_Factor & _
                    " WHERE     no=" & R_No
        Else
            If factor Then
                cmd.CommandText = "SELECT *  " & _
                    "FROM         F2INF " & _
                    " Where F=" & F_Factor
            Else
                cmd.CommandText = "SELECT *  " & _
                        "FROM         F2I" & no & _
                        " Where F=" & fKind
            End If
        End If
        Dim rd As SqlDataReader = cmd.ExecuteReader
        Try
            ' With no row the form is left untouched and the post-load refresh below is skipped.
            If Not rd.Read Then
                Class_Library.MessageBox.ShowMessage("کپی فاکتور میسر نمی باشد", Class_Library.MessageBox.MessageDlgType.Information)
                rd.Close()
                Exit Sub
            End If

            txtNo.Text = rd("NO")
            txtNo.Tag = txtNo.Text
            Me.txtMarkaz.Text = rd("MarkazName").ToString()
            Me.txtMarkaz.Tag = rd("MARKAZ")
            ' F_Factor is replaced by the loaded row's F, so the row queries below use that value
            ' and not the one passed in.
            F_Factor = rd("F")
            Me.txtSanad.Text = rd("Sanad").ToString()
            Me.txtDP.Text = rd("Shekayat").ToString()
            txtSerial.Text = rd("Serial").ToString
            txtDate.Text = rd("Date")
            txtDateTahvil.Text = rd("DateTahvil")
            Me.txtAcc1.Text = rd("Acc1")
            ' Acc2 falls back to Acc7 and then Acc10. If all three are null, txtAcc2 keeps its
            ' previous text.
            If rd("Acc2") IsNot DBNull.Value Then
                Me.txtAcc2.Text = rd("Acc2").ToString()
            ElseIf rd("Acc7") IsNot DBNull.Value Then
                Me.txtAcc2.Text = rd("Acc7").ToString()
            ElseIf rd("Acc10") IsNot DBNull.Value Then
                Me.txtAcc2.Text = rd("Acc10").ToString()
            End If
            Me.txtPorsant.Text = rd("Porsant").ToString()
            txtPorsantMab.Text = IIf(rd("PorsantMablagh").ToString = "", "", Float2Money(rd("PorsantMablagh").ToString))
            porsantIsFix = IIf(rd("PorsantCheck") Is DBNull.Value, 0, rd("PorsantCheck"))
            ' KindVahed.K_Float picks decimal or integer money formatting for the two totals.
            lblMab.Text = IIf(KindVahed.K_Float, Float2Money(rd("Mablagh")), Int2Money(rd("Mablagh")))
            lblMabKol.Text = IIf(KindVahed.K_Float, Float2Money(rd("MablaghAfter")), Int2Money(rd("MablaghAfter")))
            Me.lblKosorat.Text = Float2Money(rd("kosorat"))
            Me.lblEzafat.Text = Float2Money(rd("Ezafat"))
            lblAvarez.Text = Float2Money(IIf(rd("Avarez").ToString = "", 0, rd("Avarez")))
            lblMaliat.Text = Float2Money(IIf(rd("Maliat").ToString = "", 0, rd("Maliat")))
            chkDarsad.Checked = IIf(rd("CheckDarsad") Is DBNull.Value, 0, rd("CheckDarsad"))
            Me.txtDriver.Text = rd("Description").ToString()
            ToolStripUser.Text = rd("User").ToString()
            lblDarsad.Visible = chkDarsad.Checked And chkDarsad.Visible
            txtDarsad.Visible = chkDarsad.Checked And chkDarsad.Visible

            ' lastMabKol keeps the formatted total as loaded, for comparison after later edits.
            lastMabKol = lblMabKol.Text
            ' The reader must be closed before the adapter runs a second command on the same
            ' connection.
            rd.Close()
            Dim da As New SqlDataAdapter(" SELECT     * " & _
             "				  FROM         F2X" & F_Factor & _
             " ORDER BY No", DBYear)
            If _IsRecycleBin Then
                da.SelectCommand.CommandText = "SELECT *  " & _
                        "FROM         F2" & F_Factor & _
                        " Where No=" & R_No & _
                        " ORDER BY No"
            End If
            ' Clear before Fill, because Fill appends to an existing table and would otherwise
            ' duplicate rows.
            dtFactor.Clear()
            da.Fill(dtFactor)
            da.SelectCommand.CommandText = " SELECT     * " & _
            "				  FROM         F2" & F_Factor
            dtKA.Clear()
            da.Fill(dtKA)
            Dim r As DataRow
            ' The numeric Vahed and Mablagh cells are rewritten as formatted money strings for
            ' display in the grid.
            For Each r In dtFactor.Rows
                Dim s As String = Float2Money(SetMoneyNumeric(r("Vahed")))
                r("Vahed") = s
                r("Mablagh") = IIf(KindVahed.K_Float, Float2Money(r("Mablagh")), Int2Money(r("Mablagh")))
            Next
        Catch ex As SqlException

            ' Database errors are swallowed, and the refresh steps below still run on whatever was
            ' loaded.
            rd.Close()
        End Try

        ' Calling the Leave handlers directly re-resolves the account and commission names for the
        ' loaded codes.
        txtAcc1_Leave(Nothing, Nothing)
        txtAcc2_Leave(Nothing, Nothing)
        txtPorsant_Leave(Nothing, Nothing)
        grdFactor_CurrentRowChange(Nothing)
        ' The tax checkbox is ticked when either the Avarez or the Maliat amount is non-zero.
        chkMaliatAvarez.Checked = IIf(lblAvarez.Text <> initZeroMoney Or lblMaliat.Text <> initZeroMoney, True, False)
        EnableForm(inEdit)
        If txtPorsantMab.Text = "" Then
            txtPorsantMab.Tag = initZeroMoney
        Else
            ' The tag holds the commission as a percentage of the total. For example, 50 on a
            ' total of 1000 gives 5.
            txtPorsantMab.Tag = (txtPorsantMab.Text * 100) / lblMabKol.Text
        End If
        If inEdit Then
            lblTitle.Text = "اصلاح " & factorName & " شماره " & txtNo.Text
        Else
            lblTitle.Text = "نمایش " & factorName & IIf(_IsRecycleBin, " پاک شده ", "") & " شماره " & txtNo.Text
        End If
    End Sub
    ''' <summary>
    ''' Resets every field, label and both tables for a new document. F_Factor = -1 marks it as not
    ''' yet saved.
    ''' </summary>
    Private Sub NewSanad()
        Me.dtFactor.Clear()
        dtKA.Clear()
        F_Factor = -1
        inEdit = True
        lblTitle.Text = "تعریف " & factorName
        txtMarkaz.Text = sysLogin.MarkzName
        Me.txtMarkaz.Tag = sysLogin.MarkzCode
        ' The proposed number comes from Max over the NO column of the table built from fKind,
        ' scoped to the current user.
        txtNo.Text = Max("NO", "NO", "F1" & 2 & SetCode(fKind, 2), sysLogin.UserID, "User", fKind)
        Me.txtNo.Tag = txtNo.Text
        Me.txtDarsad.Text = ""
        Me.txtLastdarsad.Text = ""
        Me.txtMabD.Text = ""
        Me.txtMabD.Tag = ""
        lblArzSymbol.Text = ""
        ' A serial is proposed only when the CheckSerialBuy setting is on.
        Me.txtSerial.Text = IIf(Prn_Msg.rowStr("CheckSerialBuy"), MaxSerial("User", fKind, DBYear), "")
        Me.txtDate.Text = sysInfo.today.Substring(0, 10)
        Me.txtSanad.Text = ""
        Me.txtAcc1.Text = ""
        Me.txtAccName1.Text = ""
        Me.txtAcc2.Text = ""
        Me.txtAccName2.Text = ""
        Me.txtDateTahvil.Text = "00/00/0000"
        Me.txtEtebar.Text = ""
        Me.txtMande.Text = ""
        Me.txtPorsant.Text = ""
        Me.txtPorsantMab.Text = ""
        Me.txtPorsantName.Text = ""
        Me.txtPorsant.Tag = ""
        Me.txtDP.Text = ""
        kosoratDarsad = 0
        ezadafDarsad = 0
        lastMabKol = 0
        Me.lblEzafat.Text = initZeroMoney
        Me.lblMabKol.Text = initZeroMoney
        Me.lblMab.Text = initZeroMoney
        Me.lblKosorat.Text = initZeroMoney
        lblAvarez.Text = initZeroMoney
        lblMaliat.Text = initZeroMoney

        ' The checkbox defaults are read from the registry through GetSetting, with 0 (unchecked)
        ' when no value is stored.
        chkDarsad.Checked = GetSetting(ProgramRegEdit, "AutoSal", "ShowDarsad", 0)
        chkMaliatAvarez.Checked = GetSetting(ProgramRegEdit, "ShowMaliat", "ShowDarsad", 0)
        txtDarsad.Visible = chkDarsad.Checked
        lblDarsad.Visible = chkDarsad.Checked
        Me.txtShrh.Text = ""
        Me.tslCount.Text = "0"
        Me.tslCount2.Text = "0"
        Me.tslVazn.Text = "0"
        EnableForm(True)
        EnableBtn(FormStatus.New)
        Me.txtDriver.Text = ""
        txtNo.Enabled = True
        ' With no configured Acc1, the single default warehouse is looked up instead.
        If Prn_Msg.rowStr("Acc1").ToString = "" Or Prn_Msg.rowStr("Acc1").ToString = initZeroMoney Then
            CheckForAnbarCount()
        Else
            Me.txtAcc1.Text = Prn_Msg.rowStr("Acc1").ToString
            txtAcc1_Leave(Nothing, Nothing)
        End If
        If Prn_Msg.rowStr("CustomerName").ToString = "" Or Prn_Msg.rowStr("CustomerName").ToString = initZeroMoney Then
        Else
            Me.txtAcc2.Text = Prn_Msg.rowStr("CustomerName").ToString
            txtAcc2_Leave(Nothing, Nothing)
        End If

        ' Adds an initial empty row to the grid.
        btnRowNew_Click(Nothing, Nothing)
        ' AndAlso means FocusGoTo is converted only when Acc1 is configured and a customer was
        ' filled in. In that case focus goes straight to the grid.
        If (Prn_Msg.rowStr("Acc1").ToString <> "" And txtAcc2.Text <> "") AndAlso CBool(Prn_Msg.rowStr("FocusGoTo")) Then
            Me.grdFactor.Focus()
        Else
            txtNo.Focus()
        End If
        ToolStripNumberRadif.Text = 0

        ToolStripUser.Text = "Saved"
    End Sub
    ''' <summary>
    ''' Returns the highest integer Serial among rows where WhereFiled equals WhereVaue, plus one.
    ''' For example, serials 7 and 12 give 13. No matching rows makes the inner MAX null, so ISNULL
    ''' yields 0 and the result is 1. WhereFiled is placed into the SQL text, while the value goes
    ''' in as a parameter.
    ''' </summary>
    Function MaxSerial(ByVal WhereFiled As String, ByVal WhereVaue As String, ByVal DB As SqlClient.SqlConnection) As Integer
        Dim cmd As New SqlClient.SqlCommand(" SElect iSNUll(Max(Cast(Serial AS INT)),0) from F1" & 2 & " WHERE " & WhereFiled & "=@WhereValue" & _
                    " and Serial like ('%'+CAST((SELECT MAX(Cast(Serial AS INT)) FROM F1" & 2 & " WHERE " & WhereFiled & "=@WhereValue" & _
            ") AS NVARCHAR(50))+'%' ) ", DB)
        cmd.Parameters.AddWithValue("@WhereValue", WhereVaue)

        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
            dr = cmd.ExecuteReader()
            dr.Read()

            Return dr(0) + 1
        Catch ex As Exception

            ' Any failure, such as a Serial that cannot be cast to INT, falls back to 1.
            Return 1
        Finally
            ' Finally closes the reader on both the return path and the error path.
            If dr IsNot Nothing Then dr.Close()
        End Try


    End Function

    ''' <summary>
    ''' Fills Acc1 from the warehouse marked DefaultOption = 1. The code is built as
    ''' acc3-acc4-acc5-anbar.
    ''' </summary>
    Private Sub CheckForAnbarCount()
        Dim da As New SqlDataAdapter(" SELECT CAST(acc3 AS VARCHAR(50))+'-'+CAST(acc4 AS VARCHAR(50))+'-'+CAST(acc5 AS VARCHAR(50))+'-'+CAST(anbar AS VARCHAR(50))," &
                                     "MakhzanName FROM Makhzan WHERE DefaultOption = 1", DBYear)
        Dim ds As New DataSet
        Try
            da.Fill(ds)
            ' Only exactly one default warehouse is accepted. With zero or several, Acc1 stays
            ' blank.
            If ds.Tables(0).Rows.Count = 1 Then
                Me.txtAcc1.Text = ds.Tables(0).Rows(0)(0)
                Me.txtAccName1.Text = ds.Tables(0).Rows(0)(1)
                txtAcc1_Leave(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
