' Builds voucher rows and fills goods-info boxes for the strFactor form from its grid table
' dtFactor. InsertInto returns the SQL for a pair of voucher lines, and WriteShrh builds their
' description from flag columns of a settings row plus the form's text boxes. IsZeroMab scans
' every grid row for a missing amount. WriteKalaInfo and GetKalaMab both read the row at
' grdFactor.CurrentRowIndex, so that index must be valid in dtFactor before either is called.
Imports Component_Library
Imports Class_Library
Imports System.Data.SqlClient
Imports Fentedor_7.Class_LaserCard

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm


    ''' <summary>
    ''' Returns two INSERT statements joined in one string. Row radif carries the amount in Mab, and
    ''' row radif + 1 carries it in Bes. Both rows store the same pair, with accBed in AccBed and
    ''' accBes in AccBes, so a caller numbering lines should advance by two per call. The amount
    ''' string passes through Money2Float and then SetMoneyNumeric before being placed in the SQL.
    ''' </summary>
    Private Function InsertInto(ByVal s_sanad As Integer, ByVal radif As Integer, ByVal accBed As String, ByVal accBes As String, ByVal shrh As String, ByVal mab As String) As String
        ' Appending "" turns Nothing into an empty string before Replace, and doubling single
        ' quotes keeps the text inside its SQL literal.
        shrh = (shrh & "").Replace("'", "''")
        accBed = "'" & (accBed & "").Replace("'", "''") & "'"
        accBes = "'" & (accBes & "").Replace("'", "''") & "'"
        Return "Insert Into Sanad (S_Sanad,RadifSanad,AccBed,AccBes,Shrh,Mab)" & _
                            "Values(" & s_sanad & "," & radif & "," & accBed & "," & accBes & ",'" & shrh & "'," & SetMoneyNumeric(Money2Float(mab)) & _
                            ");Insert Into Sanad (S_Sanad,RadifSanad,AccBes,AccBed,Shrh,Bes)Values(" & s_sanad & "," & radif + 1 & "," & accBes & "," & accBed & ",'" & shrh & "'," & SetMoneyNumeric(Money2Float(mab)) & ");"
    End Function

    Private Function WriteShrh(ByVal dr() As DataRow) As String
        Dim Shrh As String = ""
        ' Only the first row of dr is read, and its flag columns are tested as booleans. MblghShrh
        ' starts the text from TxtShrh; every later flag only appends to it.
        If dr(0)("MblghShrh") Then Shrh = dr(0)("TxtShrh") & ""
        If dr(0)("NumberShrh") Then Shrh &= txtNo.Text & " "
        ' Both case groups append the same "% ". ShowForos values 7, 8, 9, 11 and any value above
        ' 15 add nothing here.
        Select Case dr(0)("ShowForos")
            Case 0, 3, 6, 10, 13, 14, 15
                If dr(0)("PercentShrh") Then Shrh &= "% "
            Case 1, 2, 4, 5, 12
                If dr(0)("PercentShrh") Then Shrh &= "% "
        End Select

        ' Chooses which name follows by ShowForos. Value 0 uses the porsant name, 2, 3 and 12 use
        ' account 1, and every other value uses account 2. Values 3 and 12 add no trailing space.
        Select Case dr(0)("ShowForos")
            Case 0
                If dr(0)("NameAcc1Shrh") Then Shrh &= Trim(txtPorsantName.Text) & " "
            Case 3, 12
                If dr(0)("NameAcc1Shrh") Then Shrh &= Trim(txtAccName1.Text)
            Case 2
                If dr(0)("NameAcc1Shrh") Then Shrh &= Trim(txtAccName1.Text) & " "
            Case Else
                If dr(0)("NameAcc1Shrh") Then Shrh &= Trim(txtAccName2.Text) & " "
        End Select

        ' Only ShowForos 0 and 2 can append account 2's name a second time, after a " -- " or "% "
        ' separator.
        If dr(0)("ShowForos") = 0 Then
            If dr(0)("NameAcc2Shrh") Then Shrh &= " -- "
            If dr(0)("NameAcc3Shrh") Then Shrh &= Trim(txtAccName2.Text) & " "
        End If
        If dr(0)("ShowForos") = 2 Then
            If dr(0)("NameAcc2Shrh") Then Shrh &= "% "
            If dr(0)("NameAcc3Shrh") Then Shrh &= Trim(txtAccName2.Text) & " "
        End If
        ' The cheque number is added only when RahaNo is set and txtSerial is not blank.
        If dr(0)("RahaNo") And txtSerial.Text <> "" Then
            Shrh &= "Cheque NO :" & txtSerial.Text
        End If
        ' Caps the text at 250 characters. A 300-character text keeps 247 characters and gains
        ' "...", giving exactly 250.
        If Shrh.Length > 250 Then
            Shrh = Shrh.Substring(0, 247) + "..."
        End If
        Return Shrh
    End Function

    ''' <summary>
    ''' Stops at the first row whose Mab is "" or "0" and returns True. An empty table returns
    ''' False.
    ''' </summary>
    Private Function IsZeroMab()
        For Each r As DataRow In dtFactor.Rows
            If r("Mab") = "" Or r("Mab") = "0" Then
                Return True
            End If
        Next
        Return False
    End Function


    Private Sub WriteKalaInfo()
        ' Kadr is copied to txtDarsad unchanged; a blank value just clears the box.
        If dtFactor.Rows(grdFactor.CurrentRowIndex)("Kadr").ToString = "" Then
            txtDarsad.Text = ""
        Else
            txtDarsad.Text = dtFactor.Rows(grdFactor.CurrentRowIndex)("Kadr").ToString
        End If
        If dtFactor.Rows(grdFactor.CurrentRowIndex)("KalaName").ToString = "" Then
            txtMojodi.Text = ""
            txtLastForosh.Text = ""
            txtLastKharid.Text = ""
        Else
            Dim Kalacode As String = dtFactor.Rows(grdFactor.CurrentRowIndex)("KalaName").ToString
            ' Cached values in the Mojodi, LastForosh and LastKharid columns are shown when not
            ' DBNull; otherwise the matching Calc function computes them. Any error is swallowed
            ' and leaves the boxes cleared.
            Try
                txtMojodi.Text = ""
                txtLastForosh.Text = ""
                txtLastKharid.Text = ""
                txtLastdarsad.Text = ""
                ' Stock is filled when its box is visible or when fKind is between 10 and 19.
                If txtMojodi.Visible = True Or (fKind > 9 And fKind < 20) Then
                    txtMojodi.Text = IIf(dtFactor.Rows(grdFactor.CurrentRowIndex)("Mojodi") Is DBNull.Value, CalcMojodi(Kalacode, txtAcc1.Text, txtDate.Text), dtFactor.Rows(grdFactor.CurrentRowIndex)("Mojodi"))
                    If txtMojodi.Text <> "" Then
                        ' A negative stock is shown as its magnitude with a trailing minus in red,
                        ' so -5 becomes "5-".
                        If CType(txtMojodi.Text, Double) < 0 Then
                            txtMojodi.Text = (Val(txtMojodi.Text) * -1).ToString & "-"
                            txtMojodi.ForeColor = System.Drawing.Color.Red
                        Else
                            txtMojodi.ForeColor = System.Drawing.Color.Black
                        End If
                    End If
                End If
                If txtLastForosh.Visible = True Then
                    ' These kinds show a weighted-average value and hide the last-percent
                    ' controls. Purchase kinds use the last purchase price and pass 1 to
                    ' CalcLastdatedarsad. All other kinds use the last sale price and pass 10. A
                    ' blank txtAcc2 is passed as 0.
                    If Factor = FactorKinds.RasidEnteghali Or Factor = FactorKinds.VorodTolid Or Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.HavaleAnbar Then
                        txtLastForosh.Text = IIf(dtFactor.Rows(grdFactor.CurrentRowIndex)("LastForosh") Is DBNull.Value, CalcAvgVazni(Kalacode, txtAcc1.Text, txtDate.Text), dtFactor.Rows(grdFactor.CurrentRowIndex)("LastForosh"))
                        Label18.Visible = False : txtLastdarsad.Visible = False : lblLastdateforosh.Visible = False : lblLastForosh.Visible = False
                    ElseIf Factor = FactorKinds.KharidKala Or Factor = FactorKinds.MarjoKharid Or Factor = FactorKinds.RasidAnbar Then
                        lblLastdateforosh.Text = "تاريخ آخرين خريد"
                        txtLastForosh.Text = IIf(dtFactor.Rows(grdFactor.CurrentRowIndex)("LastForosh") Is DBNull.Value, CalcLastKharidM(Kalacode, txtAcc2.Text, txtDate.Text), dtFactor.Rows(grdFactor.CurrentRowIndex)("LastForosh"))
                        txtLastdateForosh.Text = CalcLastdateKharid(Kalacode, txtAcc1.Text, txtDate.Text)
                        txtLastdarsad.Text = CalcLastdatedarsad(Kalacode, IIf(txtAcc2.Text.Trim() = "", 0, txtAcc2.Text), 1)
                    Else
                        lblLastdateforosh.Text = "تاريخ آخرين فروش"
                        txtLastForosh.Text = IIf(dtFactor.Rows(grdFactor.CurrentRowIndex)("LastForosh") Is DBNull.Value, CalcLastForoshM(Kalacode, txtAcc2.Text, txtDate.Text), dtFactor.Rows(grdFactor.CurrentRowIndex)("LastForosh"))
                        txtLastdateForosh.Text = CalcLastdateForosh(Kalacode, txtAcc2.Text, txtDate.Text)
                        txtLastdarsad.Text = CalcLastdatedarsad(Kalacode, IIf(txtAcc2.Text.Trim() = "", 0, txtAcc2.Text), 10)
                    End If
                End If

                If txtLastKharid.Visible = True Then
                    txtLastKharid.Text = IIf(dtFactor.Rows(grdFactor.CurrentRowIndex)("LastKharid") Is DBNull.Value, CalcLastKharid(Kalacode, txtAcc1.Text, txtDate.Text), dtFactor.Rows(grdFactor.CurrentRowIndex)("LastKharid"))
                    txtLastdateKharid.Text = CalcLastdateKharid(Kalacode, txtAcc1.Text, txtDate.Text)
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' isHmkar picks the price column, running from 0 for Mab to 5 for BimeAdam. Any other value
    ''' leaves the function with the Double default of 0.
    ''' </summary>
    Private Function GetKalaMab(ByVal i As Integer) As Double
        Select Case isHmkar
            Case 0 : Return dtFactor.Rows(grdFactor.CurrentRowIndex)("Mab")
            Case 1 : Return dtFactor.Rows(grdFactor.CurrentRowIndex)("Mab2")
            Case 2 : Return dtFactor.Rows(grdFactor.CurrentRowIndex)("Mab3")
            Case 3 : Return dtFactor.Rows(grdFactor.CurrentRowIndex)("Marjoo")
            Case 4 : Return dtFactor.Rows(grdFactor.CurrentRowIndex)("MablghOff")
            Case 5 : Return dtFactor.Rows(grdFactor.CurrentRowIndex)("BimeAdam")
        End Select
    End Function


End Class
End Namespace
