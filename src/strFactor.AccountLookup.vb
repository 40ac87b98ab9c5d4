' Handlers on the strFactor form look up database rows when the user picks an item in the popup or
' leaves an account or code box. They copy what they find into the current row of dtFactor or into
' nearby name, tag and balance boxes. Each lookup runs a parameterized SqlCommand on the shared
' DBYear connection and reads only the first row. A missing row makes a column access throw, and
' the Catch then leaves the target fields blank or zero. txtAcc1_Leave may pre-fill txtAcc2 for
' some factor kinds, and txtAcc2_Leave picks a query by Factor and, while the box is visible, ends
' with MandeCheck.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Component_Library
Imports Class_Library.Functions
Imports System.Linq

Namespace الماس
Partial Public Class strFactor : Inherits clsForm

#Region "部分 Visual Basic 窗体中的变量的事件处理程序"
    ''' <summary>
    ''' When the popup returns a title, fills the current grid row from the Kala record; the popup
    ''' is disposed on every path, including the early exit for an item already in the grid.
    ''' </summary>
    Private Sub PopupKala_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupKala.Closed

        ' An empty returnTitle means the popup closed without a choice, so the grid is left alone
        ' and only the Dispose at the end runs.
        If PopupKala.returnTitle <> "" Then
            If sysLogin.UserKind = UserKind.MasterManager Then
                BtnChangePrice.Visible = True
            End If
            ' ExistKala gets the chosen code and the current row index. When it returns true, the
            ' row is not overwritten and the handler leaves after disposing the popup.
            If ExistKala(PopupKala.returnCode, grdFactor.CurrentRowIndex) Then
                PopupKala.Dispose()
                Exit Sub
            End If
            dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Kala_Code") = PopupKala.returnCode
            dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Kala_Name") = PopupKala.returnTitle
            Dim myCmd1 As New SqlCommand("Select * From Kala Where Code= @Code", DBYear)
            myCmd1.Parameters.AddWithValue("@Code", PopupKala.returnCode)
            Dim myReader1 As SqlDataReader = myCmd1.ExecuteReader
            Try
                ' If no Kala row has this code, Read returns False and the first column access
                ' throws. The Catch then blanks VahedName but keeps the code and name already
                ' written above.
                myReader1.Read()
                colKala.txt = PopupKala.returnCode
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Ch_No") = myReader1("Ch_No")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("VahedName") = myReader1("Vahedasli")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("VahedSh") = myReader1("Vahedfari")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("VahedKoli") = myReader1("VahedKoli")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Meghdar") = myReader1("Meghdar")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("MeghdarVazn") = myReader1("MeghdarVazn")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("NMeghdar") = myReader1("NMeghdar")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Vazn") = myReader1("Vazn")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("NVazn") = myReader1("NVazn")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Tedad") = myReader1("Tedad")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("NTedad") = myReader1("NTedad")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Kala_Field") = myReader1("Kala_Field")
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Tarikh_Enghezaa_Kala") = myReader1.Item("Tarikh_EngheTaEghlim_Kala")
                ' A null Tarikh_Sanad gives an empty string from ToString, so it is stored as 0
                ' instead of DBNull.
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Tarikh_Sanad") = IIf(myReader1.Item("Tarikh_Sanad").ToString = "", 0, myReader1.Item("Tarikh_Sanad"))
                ' A newly chosen item starts with Ezafat and Kasr at zero, whatever the row held
                ' before.
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Ezafat") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Kasr") = 0
                ' Ezafe_Forosh_Kol takes Ezafe_Forosh_Oman only when both fields are non-null and
                ' the Ezafe_Forosh flag is true. For example, flag true and Oman 5 gives 5, while
                ' a false flag or a null in either field gives 0.
                If myReader1.Item("Ezafe_Forosh").ToString = "" Or myReader1.Item("Ezafe_Forosh_Oman").ToString = "" Then
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Ezafe_Forosh_Kol") = 0
                ElseIf myReader1.Item("Ezafe_Forosh") = False Then
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Ezafe_Forosh_Kol") = 0
                Else
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Ezafe_Forosh_Kol") = myReader1.Item("Ezafe_Forosh_Oman")
                End If
                ' The same three-way rule fills Kasr_Forosh_Kol from Kasr_Forosh and
                ' Kasrheye_Forosh_Oman.
                If myReader1.Item("Kasr_Forosh").ToString = "" Or myReader1.Item("Kasrheye_Forosh_Oman").ToString = "" Then
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Kasr_Forosh_Kol") = 0
                ElseIf myReader1.Item("Kasr_Forosh") = False Then
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Kasr_Forosh_Kol") = 0
                Else
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Kasr_Forosh_Kol") = myReader1.Item("Kasrheye_Forosh_Oman")
                End If
                ' The reader is closed before the K_Vahed check and WriteKalaMab, so an open
                ' reader does not hold the DBYear connection while they run.
                myReader1.Close()
                ' When K_Vahed is 2, tmpStr is set to -1 and the colNumKoli leave handler is
                ' called directly with Nothing arguments, so its logic runs for the new row.
                If KindVahed.K_Vahed = 2 Then
                    tmpStr = -1
                    colNumKoli_txtLeave(Nothing, Nothing)
                End If
                WriteKalaMab()
            Catch ex As Exception
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("VahedName") = ""
            Finally
                myReader1.Close()
            End Try
            ' codeKala is cleared only on the path where a title came back and no duplicate was
            ' found.
            codeKala = ""
        End If
        PopupKala.Dispose()
    End Sub
    Private Sub txtAcc1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc1.Leave

        ' An empty account clears its name without querying.
        If txtAcc1.Text = "" Then
            txtAccName1.Text = ""
        Else
            Dim myCmd1 As New SqlCommand("Select Sanadname, En_Padid2 From Account Where Acc= @Acc", DBYear)
            myCmd1.Parameters.AddWithValue("@Acc", txtAcc1.Text)
            Dim myReader1 As SqlDataReader = myCmd1.ExecuteReader
            Try
                ' The name is cleared before Read, so a missing Account row leaves it empty; the
                ' outer empty Catch swallows the resulting error.
                txtAccName1.Text = ""
                myReader1.Read()
                txtAccName1.Text = myReader1(0)
                ' Only when txtAcc2 is still empty and Factor is HavaleMasraf, GhabzBargasht or
                ' VorodTolid does the account's En_Padid2 value become the second account.
                If txtAcc2.Text = "" Then
                    If Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.VorodTolid Then
                        txtAcc2.Text = myReader1("En_Padid2").ToString
                        txtAccName2.Text = ""
                        If txtAcc2.Text <> "" Then
                            Try
                                ' The first reader must be closed before the same command object
                                ' is reused. The @Acc parameter is kept, its value is replaced
                                ' with txtAcc2, and the match is now on sanadcode.
                                myReader1.Close()
                                myCmd1.CommandText = "Select sanadcode, Sanadname From Account Where sanadcode= @Acc"
                                myCmd1.Parameters("@Acc").Value = txtAcc2.Text

                                myReader1 = myCmd1.ExecuteReader
                                myReader1.Read()
                                txtAccName2.Text = myReader1("Sanadname")
                            Catch ex As Exception
                            Finally
                                myReader1.Close()
                            End Try
                        End If
                    End If
                End If
            Catch
            End Try
            myReader1.Close()
        End If
    End Sub
    Private Sub txtAcc2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc2.Leave
        ' When txtAcc2 is hidden, nothing runs, not even MandeCheck.
        If txtAcc2.Visible Then

            If txtAcc2.Text = "" Then
                txtAccName2.Text = ""
            Else
                Select Case Factor
                    Case FactorKinds.RasidEnteghali
                        Dim myCmd1 As New SqlCommand("SELECT count(Anbar) as countedAnbar, Anbar FROM Anbar_Accounts where account_type = @Kind and acc = @Acc and anbar = 1 group by Anbar", DBYear)
                        myCmd1.Parameters.AddWithValue("@Kind", fKind)
                        myCmd1.Parameters.AddWithValue("@Acc", txtAcc2.Text)
                        Dim myReader1 As SqlDataReader = myCmd1.ExecuteReader
                        Try
                            ' Name and tag are reset first, and the Catch resets them again, so
                            ' any read failure leaves both empty.
                            txtAccName2.Text = ""
                            txtAccName2.Tag = ""
                            myReader1.Read()
                            txtAccName2.Text = Trim(myReader1("Isacc_Code"))
                            txtAcc2.Tag = myReader1("accsanad" & fKind)
                        Catch ex As Exception
                            txtAccName2.Text = ""
                            txtAccName2.Tag = ""
                        Finally
                            myReader1.Close()
                        End Try
                    Case FactorKinds.HavaleMasraf, FactorKinds.GhabzBargasht, FactorKinds.VorodTolid
                        Dim myCmd1 As New SqlCommand("Select * From Account Where acc= @Acc", DBYear)
                        myCmd1.Parameters.AddWithValue("@Acc", txtAcc2.Text)

                        Dim myReader1 As SqlDataReader = myCmd1.ExecuteReader
                        Try

                            myReader1.Read()
                            ' The first column is converted to Boolean, and the two boxes are
                            ' overwritten only when it is true. A conversion or read failure
                            ' clears both boxes.
                            If CType(myReader1(0), Boolean) Then
                                txtAcc2.Text = myReader1(0)
                                txtAccName2.Text = myReader1(1)
                            End If
                        Catch
                            txtAcc2.Text = ""
                            txtAccName2.Text = ""
                        Finally
                            myReader1.Close()
                        End Try
                    Case Else
                        Dim myCmd1 As New SqlCommand("Select * From Account Where Sanadcode= @Code", DBYear)
                        ' In edit mode, "200" is put in front of the typed code, so "15" is
                        ' searched as "20015". Otherwise the text is used as typed.
                        myCmd1.Parameters.AddWithValue("@Code", IIf(inEdit, "200", "") & txtAcc2.Text)
                        Dim myReader1 As SqlDataReader = myCmd1.ExecuteReader
                        Try
                            ' isHmkar, the name, tag, credit and balance boxes are reset before
                            ' Read, so a missing Account row leaves them empty or zero.
                            txtAccName2.Text = ""
                            isHmkar = 0
                            txtAccName2.Tag = ""

                            txtEtebar.Text = ""
                            txtMande.Text = ""
                            myReader1.Read()
                            txtAccName2.Text = Trim(myReader1("Sanadname"))
                            ' The tag keeps the Acc column, which MandeHesab receives later
                            ' together with the date text.
                            txtAcc2.Tag = myReader1("Acc").ToString

                            ' A null isHmkar is stored as 0; otherwise its string form is
                            ' assigned.
                            isHmkar = IIf(myReader1("isHmkar").ToString = "", 0, myReader1("isHmkar").ToString)
                            txtEtebar.Text = Int2Money(myReader1("Etebar").ToString)
                            txtAccName2.Tag = myReader1("Sanadcode").ToString
                        Catch ex As Exception
                            txtAccName2.Text = ""
                            isHmkar = 0
                            txtEtebar.Text = ""
                            txtMande.Text = ""
                        Finally
                            myReader1.Close()
                        End Try
                        ' This runs after the Finally whether or not the read succeeded, and
                        ' MandeHesab's result replaces whatever txtMande held.
                        txtMande.Text = MandeHesab(txtAcc2.Tag, txtDate.Text)
                End Select
            End If
            ' Val reads leading digits as the person number, so "123" gives 123 and empty or
            ' non-numeric text gives 0.
            MandeCheck(txtDate.Text, Val(txtAcc2.Text))
        End If
    End Sub
#End Region
    ''' <summary>
    ''' MandeCheck runs the CalcMande procedure with a date and a person number. It formats the
    ''' first column of the first result row with Float2Money into txtChekMande, and leaves the box
    ''' empty when no row comes back.
    ''' </summary>
    Private Sub MandeCheck(ByVal datefrom As String, ByVal person As Integer)

        Dim myCmd1 As New SqlCommand("Exec CalcMande @DateFrom, @Person", DBYear)
        myCmd1.Parameters.AddWithValue("@DateFrom", datefrom)
        myCmd1.Parameters.AddWithValue("@Person", person)
        Dim myReader1 As SqlDataReader = myCmd1.ExecuteReader

        Try
            txtChekMande.Text = ""

            myReader1.Read()
            txtChekMande.Text = Float2Money(myReader1(0))
        Catch
        End Try
        myReader1.Close()

    End Sub

    ''' <summary>
    ''' On a match, column 1 (Name) goes into txtPorsantName and column 0 (Code) into
    ''' txtPorsant.Tag; txtPorsantMab is cleared only when the code is empty.
    ''' </summary>
    Private Sub txtPorsant_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorsant.Leave
        ' An empty code clears the name and txtPorsantMab without a query.
        If txtPorsant.Text = "" Then
            txtPorsantName.Text = ""
            txtPorsantMab.Text = ""
        Else
            Dim myCmd1 As New SqlCommand("Select Code,Name From porsant_kol Where code= @Code", DBYear)
            myCmd1.Parameters.AddWithValue("@Code", txtPorsant.Text)
            Dim myReader1 As SqlDataReader = myCmd1.ExecuteReader
            Try
                ' The name and both tags are cleared before Read, so an unknown code leaves them
                ' empty, and the empty Catch hides the error.
                txtPorsantName.Text = ""
                txtPorsantName.Tag = ""
                txtPorsant.Tag = ""
                myReader1.Read()
                txtPorsantName.Text = myReader1(1)
                txtPorsant.Tag = myReader1(0)
            Catch
            End Try
            myReader1.Close()

        End If
    End Sub

End Class
End Namespace
