' Turns the current invoice into a pre-order with its order lines, or copies it into another
' document kind. havalemasraf takes new serials as max plus one from Anbar_PishSefaresh and
' Anbar_Sefaresh, inserts a header row, then builds one multi-row insert of lines from dtFactor
' priced through Anbar_Kala, stores the summed value on the header and writes the pre-order serial
' back to Anbar_Factor.Sanad. btnConvert_Click, for VorodTolid, reads that stored serial and
' either runs cmdDelFactor and rebuilds under the same serial or falls back to havalemasraf. Other
' kinds are copied under a number from clsGeneralModule.Max. SetColorForForosh only restyles the
' form's controls.
Imports System.Data.SqlClient
Imports Class_Library.Functions
Imports Class_Library
Imports Microsoft.Office.Interop
Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

    ''' <summary>
    ''' Creates a new pre-order from dtFactor. The header insert must succeed before any lines are
    ''' written, and the final Anbar_Factor update stores the new serial in Sanad for
    ''' btnConvert_Click to read later.
    ''' </summary>
    Private Sub havalemasraf()
        Dim cmd As New SqlClient.SqlCommand("", clsGeneralModule.DBYear)
        Dim Sefaresh As Integer
        Dim Pish As Integer

        cmd.CommandText = "select max(serial) from Anbar_PishSefaresh"
        ' MAX is NULL on an empty table, so adding 1 to DBNull throws and the Catch sets 1. A
        ' stored max of 41 gives Pish = 42.
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        Try
            dr.Read()
            Pish = dr.Item(0) + 1
        Catch
            Pish = 1
        End Try
        dr.Close()
        ' Same max-plus-one rule. Sefaresh becomes both SefareshSerial on the header and the
        ' Serial of every line inserted below.
        cmd.CommandText = "select max(serial) from Anbar_Sefaresh"
        dr = cmd.ExecuteReader
        Try
            dr.Read()
            Sefaresh = dr.Item(0) + 1
        Catch
            Sefaresh = 1
        End Try
        dr.Close()
        Try
            ' F_Factor is written into TarikhTahvil_Shamsi. Year, Date and Accept get the literals
            ' 1, 0 and 0. If this insert fails, no lines are written and the method returns.
            cmd.CommandText = "insert into Anbar_PishSefaresh (Serial, SefareshSerial,Number,TarikhTahvil_Shamsi,Year,Date,Accept) values (" & Pish & "," & Sefaresh & ",@Number," & F_Factor & ",1,0,0)"
            cmd.Parameters.AddWithValue("@Number", txtNo.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Class_Library.MessageBox.ShowMessage("ذخیره سازی با مشکل رو به رو شده است", Class_Library.MessageBox.MessageDlgType.Error)
            Exit Sub
        End Try

        Dim dr3 As DataRow
        ' Each appended tuple ends with "), " so that the last two characters can be cut off
        ' before running. The base string itself ends in two spaces.
        Dim sqlstr As String = "insert into Anbar_Sefaresh (Serial, PishSefareshSerial,Kala,ValueTotal,Tedad,MoshakhasatKala,DeliveredTedad,CancelTedad) values  "
        ' i numbers the lines from 1 across all products, not per product, and goes into
        ' PishSefareshSerial.
        Dim i As Integer = 1
        Dim SumTedadPish As Double = 0
        Dim kala As String
        Dim vahed As Double

        For Each dr3 In dtFactor.Rows
            kala = dr3.Item(colKala.MappingName)
            vahed = dr3.Item(colNum.MappingName)
            ' Columns of Anbar_Kala are read by position (0 to 3), so this relies on the table's
            ' column order.
            Dim cmd2 As New SqlClient.SqlCommand("Select * from Anbar_Kala where SerialKala=@Kala", clsGeneralModule.DBYear)
            cmd2.Parameters.AddWithValue("@Kala", kala)
            Dim dr2 As SqlClient.SqlDataReader = cmd2.ExecuteReader
            Try
                While dr2.Read
                    ' ValueTotal is column 1 divided by (column 3 / vahed), which equals column 1
                    ' × vahed / column 3. With column 1 = 500, column 3 = 10 and vahed = 4, that
                    ' is 500 / 2.5 = 200. Tedad takes column 2.
                    sqlstr += "(" & Sefaresh & "," & i & "," & dr2.Item(0) & "," & (dr2.Item(1) / (dr2.Item(3) / vahed)) & "," & dr2.Item(2) & "," & "NULL,0,0),"
                    i += 1
                    sqlstr &= " "
                    ' The running total adds ValueTotal × Tedad. With 200 and Tedad 3, 600 is
                    ' added.
                    SumTedadPish += ((dr2.Item(1) / (dr2.Item(3) / vahed)) * dr2.Item(2))
                End While
            Catch ex As Exception
                ' The reader is closed before returning. The header row inserted earlier is left
                ' in place.
                dr2.Close()
                Class_Library.MessageBox.ShowMessage("ذخیره سازی با مشکل رو به رو شده است", Class_Library.MessageBox.MessageDlgType.Error)
                Exit Sub
            End Try

            dr2.Close()
        Next
        ' If no product matched, sqlstr still ends in "values  ". Cutting two characters leaves an
        ' insert with no rows, which fails and shows the error message.
        Try
            ' All product lines go into one multi-row insert, so any error drops every line at
            ' once, and the error is reported instead of the success message below.
            cmd.CommandText = sqlstr.Substring(0, Len(sqlstr) - 2)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Class_Library.MessageBox.ShowMessage("ذخیره سازی با مشکل رو به رو شده است", Class_Library.MessageBox.MessageDlgType.Error)
            Exit Sub
        End Try
        Try
            ' DeliveredValue and CancelValue both receive the same sum. A failure here is ignored,
            ' and the success message still appears.
            cmd.CommandText = "update Anbar_PishSefaresh set DeliveredValue=" & SumTedadPish & ", CancelValue=" & SumTedadPish & " where Serial=" & Pish
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Class_Library.MessageBox.ShowMessage("پیش سفارش بشماره " & Pish & " با موفقیت ثبت شد.", Class_Library.MessageBox.MessageDlgType.Information)
        ' Once the pre-order is saved, the convert button is hidden on this form.
        btnConvert.Visible = False
        Try
            ' The invoice row whose S_Serial is F_Factor gets Sanad = Pish. txtSerial shows Pish
            ' only if this update succeeds.
            cmd.CommandText = "update Anbar_Factor set Sanad=" & Pish & " where S_Serial=" & F_Factor
            cmd.ExecuteNonQuery()
            txtSerial.Text = Pish
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' VorodTolid invoices become pre-orders. Every other kind is copied as a new document under a
    ''' fresh number taken from clsGeneralModule.Max.
    ''' </summary>
    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        If Factor = FactorKinds.VorodTolid Then
            If txtSerial.Text <> "" Then
                Dim Cmd As New SqlClient.SqlCommand("", clsGeneralModule.DBYear)
                Cmd.CommandText = "select sanad from Anbar_factor where Serial=@Serial"
                Cmd.Parameters.AddWithValue("@Serial", txtSerial.Text)
                Dim Dr As SqlClient.SqlDataReader = Cmd.ExecuteReader
                Dim Pish As Integer
                Try
                    Dr.Read()
                    ' A missing row or a NULL sanad leaves Pish at 0, and a new pre-order is then
                    ' made by havalemasraf instead of a rebuild.
                    Pish = Dr.Item(0)
                Catch
                    Pish = 0
                End Try
                Dr.Close()
                ' With no stored pre-order serial, a brand-new pre-order is made and the rebuild
                ' below is skipped.
                If Pish = 0 Then
                    Call havalemasraf()
                    Exit Sub
                End If

                ' cmdDelFactor runs with the stored serial and the current user before the rows
                ' are written again under that same serial.
                cmdDelFactor.Parameters("@serial").Value = Pish
                cmdDelFactor.Parameters("@user").Value = clsGeneralModule.sysLogin.UserID
                cmdDelFactor.ExecuteNonQuery()

                Dim cmd3 As New SqlClient.SqlCommand("", clsGeneralModule.DBYear)
                Try
                    ' Unlike havalemasraf, Pish is the header Serial, SefareshSerial comes from
                    ' txtSerial, and lines use Pish as their Serial. Errors in this insert are
                    ' ignored.
                    cmd3.CommandText = "insert into Anbar_PishSefaresh (Serial, SefareshSerial,Number,TarikhTahvil_Shamsi,Year,Date,Accept) values (" & Pish & ",@Serial,@Number," & F_Factor & ",1,0,0)"
                    cmd3.Parameters.AddWithValue("@Serial", txtSerial.Text)
                    cmd3.Parameters.AddWithValue("@Number", txtNo.Text)
                    cmd3.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                Dim Pish2 As Integer = 1

                Dim sqlstr As String = "insert into Anbar_Sefaresh (Serial, PishSefareshSerial,Kala,ValueTotal,Tedad,MoshakhasatKala,DeliveredTedad,CancelTedad) values "
                Dim dr2 As DataRow
                Dim SumTedadPish As Double = 0
                Dim kala As String
                Dim tedadKala As Double
                For Each dr2 In dtFactor.Rows
                    kala = dr2.Item(colKala.MappingName)
                    tedadKala = dr2.Item(colNum.MappingName)
                    Dim cmd2 As New SqlClient.SqlCommand("Select * from Anbar_Kala where SerialKala=@Kala", clsGeneralModule.DBYear)
                    cmd2.Parameters.AddWithValue("@Kala", kala)
                    Dim dr4 As SqlClient.SqlDataReader = cmd2.ExecuteReader
                    ' A failure while reading one product is swallowed, so that product's lines
                    ' are skipped and the loop continues.
                    Try
                        While dr4.Read
                            sqlstr += "(" & Pish & "," & Pish2 & "," & dr4.Item(0) & "," & (dr4.Item(1) / (dr4.Item(3) / tedadKala)) & "," & dr4.Item(2) & "," & "NULL,0,0),"
                            Pish2 += 1
                            sqlstr &= " "
                            SumTedadPish += ((dr4.Item(1) / (dr4.Item(3) / tedadKala)) * dr4.Item(2))
                        End While
                    Catch ex As Exception
                    End Try
                    dr4.Close()
                Next
                Try
                    ' Same trailing ", " cut as in havalemasraf. An empty line set again ends in a
                    ' failing insert and the error message.
                    cmd3.CommandText = sqlstr.Substring(0, Len(sqlstr) - 2)
                    cmd3.ExecuteNonQuery()
                Catch ex As Exception
                    Class_Library.MessageBox.ShowMessage("ذخیره سازی با مشکل رو به رو شده است", Class_Library.MessageBox.MessageDlgType.Error)
                    Exit Sub
                End Try
                Try
                    cmd3.CommandText = "update Anbar_PishSefaresh set DeliveredValue=" & SumTedadPish & ", CancelValue=" & SumTedadPish & " where Serial=" & Pish
                    cmd3.ExecuteNonQuery()
                Catch ex As Exception

                End Try

                ' The message shows txtSerial.Text rather than Pish.
                Class_Library.MessageBox.ShowMessage("پیش سفارش بشماره " & txtSerial.Text & " با موفقیت ثبت شد.", Class_Library.MessageBox.MessageDlgType.Information)
                btnConvert.Visible = False
            Else
                ' Errors thrown from havalemasraf outside its own Try blocks, such as a failing
                ' reader, end here and show this message.
                Try
                    Call havalemasraf()
                Catch ex As Exception
                    Class_Library.MessageBox.ShowMessage("ظرفیت برای ساخت مانده موجود نیست", Class_Library.MessageBox.MessageDlgType.Error)
                End Try
            End If

            ' The VorodTolid path returns here, so the copy logic below never runs for it.
            Exit Sub
        End If
        ' PishFactor or HavaleAnbar give code 10 and anything else gives 1. The next line forces
        ' SefareshKharid to 1. For HavaleAnbar the key becomes "CoName" & SetCode("10", 2).
        Dim ComCode As Integer = IIf(Factor = FactorKinds.PishFactor Or Factor = FactorKinds.HavaleAnbar, 10, 1)
        ComCode = IIf(Factor = FactorKinds.SefareshKharid, 1, ComCode)
        Dim ComNo As Integer = clsGeneralModule.Max("", "", "CoName" & Functions.SetCode(CStr(ComCode), 2), clsGeneralModule.sysLogin.UserID, "CoName", ComCode)

        Dim max_out As Integer = clsGeneralModule.Max("", "", "CoName" & Functions.SetCode(CStr(ComCode), 2), clsGeneralModule.sysLogin.UserID, "CoName", ComCode)
        Dim str As String
        ' Cancel copies the detail rows from Anbar_factorD into offline_Factor, putting ComNo,
        ' ComCode and F_Factor in the tenth to twelfth positions. Confirm copies the header row
        ' into Anbar_Factor with ComCode and ComNo as its first two values.
        If Class_Library.MessageBox.ShowMessage("در صورت تائيد  و سند بشماره هاي ز  سنوات در حال تبديل هستند آيا با تبديل  اين سند موافق هستيد ؟", Class_Library.MessageBox.MessageDlgType.Confirmation) = DialogResult.Cancel Then
            str = "insert into offline_Factor select D_Item0, D_Item1, D_Item2 ,D_Item3, D_Item4 ,D_Item5 ,D_Item6 ,D_Item7 ,D_Item8 ,D_Item9 , " & (ComNo).ToString & ", " & ComCode.ToString & ", " & F_Factor & ", D_Item13, D_Item14, D_Item15, D_Item16 from Anbar_factorD Where H_Serial=" & F_Factor
        Else
            str = "insert into Anbar_Factor select " & ComCode & ", " & ComNo & ", S_Item2, S_Item3, S_Item4, S_Item5, S_Item6, S_Item7, S_Item8, S_Item9, S_Item10 from Anbar_Factor Where S_Serial=" & F_Factor
        End If
        Dim odrcmd As New SqlClient.SqlCommand(str, clsGeneralModule.DBYear)
        ' ExitFromReserv runs before the insert executes, whatever the insert's outcome.
        clsGeneralModule.ExitFromReserv("CoName" & Functions.SetCode(CStr(ComCode), 2), ComNo)
        Try
            odrcmd.ExecuteNonQuery()
            ' On success the user is told ComNo, and NewSanad runs. It does not run after an
            ' error.
            Class_Library.MessageBox.ShowMessage("امکان پيگيري اين  " & factorName & " بشماره  " & CStr(IIf(Factor = FactorKinds.PishFactor Or Factor = FactorKinds.HavaleAnbar, " پیش فاکتور ", " فاکتور ")) & " از صفحه اسناد حسابداری و با استفاده از نشانه واسط " & ComNo & " وجود دارد", Class_Library.MessageBox.MessageDlgType.Information)
            NewSanad()
        Catch Ex As SqlClient.SqlException
            Class_Library.MessageBox.ShowMessage(Ex.Message, Class_Library.MessageBox.MessageDlgType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only sets fixed colors and styles on the grids, labels, combos and buttons. No data is read
    ''' or changed.
    ''' </summary>
    Private Sub SetColorForForosh()
        DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Past
        DataGridTableStyleControl2.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Past
        DataGridTableStyleControl3.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Past

        ' Title gradient second color is RGB (0, 51, 153).
        lblTitle.Color2 = System.Drawing.Color.FromArgb(CType(0, Byte), CType(51, Byte), CType(153, Byte))
        lblTitle.Shadow = System.Drawing.Color.DimGray
        lblTitle.ForeColor = System.Drawing.Color.White
        grpKalaInfo.ForeColor = System.Drawing.Color.RoyalBlue
        grpSum.ForeColor = System.Drawing.Color.RoyalBlue
        grpRadif.ForeColor = System.Drawing.Color.RoyalBlue

        txtDP.FlatComboStyle = Component_Library.PopupComboBox.styles.Xp
        btnPreview.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnNext.SchemeColor = Component_Library.MaskButton.Scheme.Farsi

        txtDate.FlatComboStyle = Component_Library.PopupComboBox.styles.Xp
        txtDateModat.FlatComboStyle = Component_Library.PopupComboBox.styles.Office
        txtDateTahvil.FlatComboStyle = Component_Library.PopupComboBox.styles.Xp
        txtAcc1.FlatComboStyle = Component_Library.PopupComboBox.styles.Xp
        txtAcc2.FlatComboStyle = Component_Library.PopupComboBox.styles.Xp
        txtPorsant.FlatComboStyle = Component_Library.PopupComboBox.styles.Xp
        cmbModat.FlatComboStyle = Component_Library.CustomComboBox.styles.Xp
        ' Later assignments win, so txtDateModat ends with the Xp style even though it was set to
        ' Office above.
        txtDateModat.FlatComboStyle = Component_Library.PopupComboBox.styles.Xp
        txtDateModat.FlatComboStyle = Component_Library.PopupComboBox.styles.Xp

        btnEzafat.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnKosorat.SchemeColor = Component_Library.MaskButton.Scheme.Farsi

        btnNew.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnEdit.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnDelete.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnRowNew.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnConvert.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnRowDel.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnRowNew.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnSanad.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnSMS.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        btnSood.SchemeColor = Component_Library.MaskButton.Scheme.Farsi
        chkDarsad.ForeColor = Color.DarkSlateBlue

        btnSave.SchemeColor = Component_Library.MaskButton.Scheme.Farsi

        ' Amount, addition, deduction, total, tax and duty labels all share dark blue.
        lblMab.ForeColor = Color.DarkBlue
        lblEzafat.ForeColor = Color.DarkBlue
        lblKosorat.ForeColor = Color.DarkBlue
        lblMabKol.ForeColor = Color.DarkBlue

        lblMaliat.ForeColor = Color.DarkBlue
        lblAvarez.ForeColor = Color.DarkBlue
    End Sub
End Class
End Namespace
