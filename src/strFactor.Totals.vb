' Recomputes a document's money totals whenever a value leaves the colMab or colNumKoli column. It
' first fills empty grid cells with zero and works out each row's line amount, then derives the
' additions, deductions, Avarez and Maliat amounts and writes the final total. Intermediate
' results are kept as formatted text in labels, and later steps read those labels back, so the
' steps must run in this order. Finally WriteKalaMab is called.
Imports Class_Library
Imports Component_Library
Imports Component_Library.Component_Button
Imports Component_Library.Component_TextBox
Imports System.Drawing

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

#Region " Windows Form Designer generated code "

#End Region


    Private Sub CalcSum_txtLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colMab.txtLeave, colNumKoli.txtLeave
        Dim i, AvarezMashmool, MaliatMashmool, KosoratMashmool, MabPayeFactor, SumMashmool, SumMashmoolEzafat, SumMabB, SumMabKol As Double
        Dim rwTmp As DataRow

        Dim AvarezKol, MaliatiKol As Double

        Try

            ' Uses And, not AndAlso, so the IsMabActive flag and Val(colMab.txt) are both
            ' evaluated even when the first test is false. The foreign-currency box becomes the
            ' entered value times Get_Arz, rounded to 2 places: for example, 12.5 times 3 gives
            ' 37.5.
            If clsGeneralModule.Prn_Msg.rowStr("IsMabActive") And Val(colMab.txt) > 0 AndAlso clsGeneralModule.Prn_Msg.rowStr("IsArzActive") Then
                txtMabD.Text = Math.Round(Convert.ToDouble(colMab.txt) * Convert.ToDouble(Get_Arz), 2)
            End If

            For i = 0 To dtFactor.Rows.Count - 1
                ' Null cells become 0, so Money2Float always gets a number and the row adds
                ' nothing.
                If grdFactor(i, nMab) Is DBNull.Value Then
                    grdFactor(i, nMab) = 0
                End If
                If grdFactor(i, nNum) Is DBNull.Value Then
                    grdFactor(i, nNum) = 0
                End If

                ' Line amount is unit value times quantity. It is stored on the row and added to
                ' the running total, so SumMabAddeKala stays in step with the grid.
                SumMashmool = Functions.Money2Float(grdFactor(i, nMab)) * Functions.Money2Float(grdFactor(i, nNum))
                dtFactor.Rows(i).Item("SumMabAddeKala") = Functions.Float2Money(SetMoneyNumeric(SumMashmool))
                SumMabKol += SetMoneyNumeric(SumMashmool)

                If dtFactor.Rows(i).Item("Maliat").ToString <> "" Then

                    MabPayeFactor += ((Functions.Money2Float(grdFactor(i, nMab)) * Functions.Money2Float(grdFactor(i, nNum))) * dtFactor.Rows(i).Item("Maliat")) / 100
                End If

                If chkMaliatAvarez.Checked = True Then
                    ' A row counts only when its flag is neither empty nor "0". Its line amount
                    ' then joins the Avarez or Maliat base. Nothing joins either base while
                    ' chkMaliatAvarez is unchecked.
                    If Not dtFactor.Rows(i).Item("IsAvarez").ToString = "" And Not dtFactor.Rows(i).Item("IsAvarez").ToString = "0" Then

                        AvarezMashmool += Functions.Money2Float(grdFactor(i, nMab)) * Functions.Money2Float(grdFactor(i, nNum))
                    End If
                    If Not dtFactor.Rows(i).Item("IsMaliat").ToString = "" And Not dtFactor.Rows(i).Item("IsMaliat").ToString = "0" Then
                        MaliatMashmool += Functions.Money2Float(grdFactor(i, nMab)) * Functions.Money2Float(grdFactor(i, nNum))
                    End If
                End If

                If btnKosorat.Enabled = False And chkDarsad.Checked And Not dtFactor.Rows(i).Item("Maliat").ToString = "" And Not dtFactor.Rows(i).Item("Maliat").ToString = "0" Then
                    ' The row's Maliat percent of its stored line amount is added to the
                    ' deductions: for example, 10 percent of 500 adds 50.
                    KosoratMashmool += (dtFactor.Rows(i).Item("Maliat") * Functions.Money2Float(dtFactor.Rows(i).Item("SumMabAddeKala"))) / 100

                    If Not dtFactor.Rows(i).Item("IsMaliat").ToString = "" And Not dtFactor.Rows(i).Item("IsMaliat").ToString = "0" Then
                        SumMashmoolEzafat += (dtFactor.Rows(i).Item("Maliat") * Functions.Money2Float(dtFactor.Rows(i).Item("SumMabAddeKala"))) / 100
                    End If
                End If
            Next

            ' Later percentage rows read this label rather than SumMabKol, so its text must be set
            ' first.
            lblMab.Text = Functions.Float2Money(SetMoneyNumeric(SumMabKol))

            'ezafat

            For Each rwTmp In dtKA.Select("SayerKA='Ezafat'")
                ' A positive Meghdar is taken as a fixed amount. Otherwise Darsad is a percent of
                ' lblMab: with lblMab at 2000 and Darsad at 5, this adds 100.
                If rwTmp.Item("Meghdar") > 0 Then
                    SumMabB += rwTmp.Item("Meghdar")
                Else
                    SumMabB += (rwTmp.Item("Darsad") * Functions.Money2Float(lblMab.Text)) / 100
                End If
            Next
            lblEzafat.Text = Functions.Float2Money(SetMoneyNumeric(SumMabB))

            If chkDarsad.Checked Then
                lblKosorat.Text = Functions.Float2Money(SetMoneyNumeric(KosoratMashmool))
            Else
                'kosorat
                SumMabB = 0
                For Each rwTmp In dtKA.Select("SayerKA='Kosorat'")
                    If rwTmp.Item("Meghdar") > 0 Then
                        SumMabB += rwTmp.Item("Meghdar")
                    Else
                        SumMabB += (rwTmp.Item("Darsad") * Functions.Money2Float(lblMab.Text)) / 100
                    End If
                    ' SumMashmoolEzafat is overwritten with the running deduction total. After the
                    ' loop it holds the whole deduction, which the Avarez and Maliat bases then
                    ' subtract.
                    SumMashmoolEzafat = SumMabB
                Next
                lblKosorat.Text = Functions.Float2Money(SetMoneyNumeric(SumMabB))
            End If

            ' For the listed factor kinds, both tax labels keep whatever text they already had.
            If Not (Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.VorodTolid Or Factor = FactorKinds.RasidEnteghali Or Factor = FactorKinds.TadilKasr Or Factor = FactorKinds.TadilEzafe Or Factor = FactorKinds.SefareshKharid) Then
                If AvarezMashmool > 0 Then
                    ' The rate applies to the base minus deductions: for example, (1000 - 100) * 9
                    ' / 100 gives 81. A negative result is shown as "0".
                    AvarezKol = SetMoneyNumeric(((AvarezMashmool - SumMashmoolEzafat) * mAvarez) / 100)
                    If AvarezKol < 0 Then
                        lblAvarez.Text = "0"
                    Else
                        lblAvarez.Text = Functions.Float2Money(AvarezKol)
                    End If
                Else
                    lblAvarez.Text = "0"
                End If

                If MaliatMashmool > 0 Then
                    MaliatiKol = SetMoneyNumeric(((MaliatMashmool - SumMashmoolEzafat) * mMaliat) / 100)
                    If MaliatiKol < 0 Then
                        lblMaliat.Text = "0"
                    Else
                        lblMaliat.Text = Functions.Float2Money(MaliatiKol)
                    End If
                Else
                    lblMaliat.Text = "0"
                End If
            End If

            ' Total equals the sum plus additions, minus deductions, plus both taxes, each read
            ' back from its label text.
            lblMabKol.Text = Functions.Float2Money(SetMoneyNumeric(SumMabKol) + Functions.Money2Float(lblEzafat.Text) - Functions.Money2Float(lblKosorat.Text) + Functions.Money2Float(lblAvarez.Text) + Functions.Money2Float(lblMaliat.Text))
            WriteKalaMab()
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
