' When the goods-code cell of the invoice grid loses focus, the item is looked up by code or
' barcode and the current row of dtFactor is filled with its name, group, unit, prices and tax and
' discount fields. If the row cannot be read, those fields are blanked instead. Before the lookup,
' the "ForX-FK-Print" setting can turn an info code into an item code through KalaInfoTbl. After
' filling the row, WriteKalaInfo, colNumKoli_txtLeave and WriteKalaMab run in that order. The
' handler may then call grdFactor_EnterKeyPressed itself, and it clears the shared codeKala so
' that one entry triggers one lookup.
Imports Component_Library
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports System.Windows.Forms
Imports System.Resources
Imports System.Globalization

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

#Region "Functions"
    Private Sub colKala_txtLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colKala.txtLeave
        ' While swDelRow is set, the handler does nothing, so no lookup or row change happens.
        If swDelRow Then Exit Sub
        ' codeKala holds the typed code and is reset to "" near the end. A blank codeKala skips
        ' the whole lookup and goes straight to the empty-row handling below.
        If codeKala <> "" Then
            If sysLogin.UserKind = UserKind.MasterManager Then
                BtnChangePrice.Visible = True
            End If
            Dim find As Boolean = False
            ' With this setting on, codeKala is first treated as a CodeKalaInfo. If no row
            ' matches, reading the field throws, the error is swallowed and find stays False, so
            ' the raw cell text colKala.txt is used instead.
            If Prn_Msg.rowStr("ForX-FK-Print") Then
                Dim readcomm As New SqlCommand("Select * from KalaInfoTbl where CodeKalaInfo=@CodeKalaInfo", DBYear)
                readcomm.Parameters.AddWithValue("@CodeKalaInfo", codeKala)
                Dim readinfo As SqlDataReader = readcomm.ExecuteReader
                Try
                    readinfo.Read()
                    codeKala = readinfo("codeKala")
                    find = True
                Catch ex As Exception
                Finally
                    readinfo.Close()
                End Try
            End If
            ' If ExistKala reports the code for this row index, the handler leaves early, before
            ' codeKala is cleared.
            If ExistKala(CStr(IIf(find, codeKala, colKala.txt)), grdFactor.CurrentRowIndex) Then Exit Sub

            ' Purchase, purchase-return and receipt invoices read KalaTbl. Sale, sale-return and
            ' issue invoices read vwKalaMande. In both cases the parameter is matched against
            ' either CodeKala or Barcode.
            Dim readKaladig As New SqlCommand("SELECT * FROM " & IIf(Factor = FactorKinds.KharidKala Or Factor = FactorKinds.MarjoKharid Or Factor = FactorKinds.RasidAnbar, "KalaTbl", IIf(Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.MarjoForosh Or Factor = FactorKinds.HavaleAnbar, "vwKalaMande", "")) & " WHERE CodeKala=@CodeKala OR Barcode=@CodeKala", DBYear)
            readKaladig.Parameters.AddWithValue("@CodeKala", CStr(IIf(find, codeKala, colKala.txt)))
            Dim readKala As SqlDataReader = readKaladig.ExecuteReader
            Try
                ' When nothing matches, Read returns False and the first field access throws.
                ' Control then passes to the Catch block, which blanks the row.
                readKala.Read()

                dtFactor.Rows(grdFactor.CurrentRowIndex)("CodeKala") = readKala("codeKala")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("CodeKalaInfo") = readKala("CodeKalaInfo")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameKala") = readKala("NameKala")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("ETarikh") = readKala("ETarikh")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("Tarikh") = readKala("Tarikh")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameShKala") = readKala("NameShKala")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("codeShKala") = readKala("codeShKala")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("CodeGKala") = readKala("CodeGKala")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameKala") = readKala("NameKala")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameGKala") = readKala("NameGKala")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameVahed") = readKala("NameVahed")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceKharidVahed") = readKala("PriceKharidVahed")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceFooKoli") = readKala("PriceFooKoli")
                dtFactor.Rows(grdFactor.CurrentRowIndex)("ShowInFactor") = readKala("ShowInFactor")
                ' PriceFoo and PriceKharidReal always start at 0 for a newly chosen item.
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceFoo") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceKharidReal") = 0
                ' A null column gives "" from ToString, so a missing maxMinKharid becomes 0. The
                ' same value feeds both MosalasKharid and maxMinKharid.
                dtFactor.Rows(grdFactor.CurrentRowIndex)("MosalasKharid") = IIf(readKala("maxMinKharid").ToString = "", 0, readKala("maxMinKharid"))
                dtFactor.Rows(grdFactor.CurrentRowIndex)("maxMinKharid") = IIf(readKala("maxMinKharid").ToString = "", 0, readKala("maxMinKharid"))
                dtFactor.Rows(grdFactor.CurrentRowIndex)("ChVatKharid") = IIf(readKala("ChVatKharid").ToString = "", False, readKala("ChVatKharid"))
                dtFactor.Rows(grdFactor.CurrentRowIndex)("ChVatForosh") = IIf(readKala("ChVatForosh").ToString = "", False, readKala("ChVatForosh"))
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceKharid") = IIf(readKala("PriceKharid").ToString = "", 0, readKala("PriceKharid"))
                ' The purchase discount is kept only when ChVatKharid is True and both values are
                ' present. For example, ChVatKharid True with PrKharidKalaTakhfif 5 gives 5.
                ' ChVatKharid False or a null in either column gives 0.
                If readKala("ChVatKharid").ToString = "" Or readKala("PrKharidKalaTakhfif").ToString = "" Then
                    dtFactor.Rows(grdFactor.CurrentRowIndex)("PrKharidKalaTakhfif") = 0
                Else
                    If CBool(readKala("ChVatKharid")) Then
                        dtFactor.Rows(grdFactor.CurrentRowIndex)("PrKharidKalaTakhfif") = readKala("PrKharidKalaTakhfif")
                    Else
                        dtFactor.Rows(grdFactor.CurrentRowIndex)("PrKharidKalaTakhfif") = 0
                    End If
                End If
                ' The Unchange column keeps a copy of the discount as it was looked up.
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PrKharidKalaTakhfifUnchange") = dtFactor.Rows(grdFactor.CurrentRowIndex)("PrKharidKalaTakhfif")

                ' The sale discount follows the same rule, driven by ChVatForosh and
                ' PrForoshKalaTakhfif.
                If readKala("ChVatForosh").ToString = "" Or readKala("PrForoshKalaTakhfif").ToString = "" Then
                    dtFactor.Rows(grdFactor.CurrentRowIndex)("PrForoshKalaTakhfif") = 0
                Else
                    If CBool(readKala("ChVatForosh")) Then
                        dtFactor.Rows(grdFactor.CurrentRowIndex)("PrForoshKalaTakhfif") = readKala("PrForoshKalaTakhfif")
                    Else
                        dtFactor.Rows(grdFactor.CurrentRowIndex)("PrForoshKalaTakhfif") = 0
                    End If
                End If
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PrForoshKalaTakhfifUnchange") = dtFactor.Rows(grdFactor.CurrentRowIndex)("PrForoshKalaTakhfif")
                If Prn_Msg.rowStr("ForX-FK-Print") Then
                    ' The reader is closed before WriteKalaInfo runs, since a SqlConnection allows
                    ' only one open reader by default. The Finally block closes it again, which
                    ' has no further effect. With this setting the quantity defaults to 1.
                    readKala.Close()
                    WriteKalaInfo()
                    dtFactor.Rows(grdFactor.CurrentRowIndex)("Tedad") = 1
                    colNum.txt = 1
                End If
                If KindVahed.K_Vahed = 2 Then
                    ' For unit kind 2, tmpStr is set to -1 and the whole-quantity leave handler is
                    ' then called directly with no sender or event args.
                    tmpStr = -1
                    colNumKoli_txtLeave(Nothing, Nothing)
                End If
                WriteKalaMab()
                If sysLogin.UserKind = UserKind.MasterManager Then
                    BtnChangePrice.Visible = True
                End If
            Catch
                ' This block also runs for a failed cast or a missing column, not only when no
                ' item is found. CodeKala itself is left unchanged here.
                dtFactor.Rows(grdFactor.CurrentRowIndex)("CodeKalaInfo") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameKala") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("ETarikh") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("Tarikh") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameShKala") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("codeShKala") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("CodeGKala") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameKala") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameGKala") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("NameVahed") = ""
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceKharidVahed") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceFooKoli") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("ShowInFactor") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceFoo") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("Tedad") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceKharidReal") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("MosalasKharid") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("maxMinKharid") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("ChVatKharid") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PrKharidKalaTakhfif") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PrKharidKalaTakhfifUnchange") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("ChVatForosh") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PrForoshKalaTakhfif") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PrForoshKalaTakhfifUnchange") = 0
                dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceKharid") = 0
            Finally
                readKala.Close()
            End Try
            ' Clearing codeKala means a later focus loss without a new entry skips the lookup.
            codeKala = ""
        End If

        ' This runs for every call, including when no code was typed. A row without CodeKala (null
        ' or empty) gets its name and expiry text cleared.
        If CStr(IIf(dtFactor.Rows(grdFactor.CurrentRowIndex)("CodeKala") Is DBNull.Value, "", dtFactor.Rows(grdFactor.CurrentRowIndex)("CodeKala"))) = "" Then
            ' With the setting on and an empty Tedad, the quantity cell shows 1 while the row's
            ' Tedad holds the marker "tag".
            If Prn_Msg.rowStr("ForX-FK-Print") And dtFactor.Rows(grdFactor.CurrentRowIndex)("Tedad").ToString = "" Then
                colNum.txt = 1
                dtFactor.Rows(grdFactor.CurrentRowIndex)("Tedad") = "tag"
            End If
            dtFactor.Rows(grdFactor.CurrentRowIndex)("NameKala") = ""
            dtFactor.Rows(grdFactor.CurrentRowIndex)("ETarikh") = ""
        End If

        ' The row is committed automatically only when all of these hold: the setting is on, the
        ' invoice is a sale, unit kind is 1, and PriceFoo is neither empty nor "0".
        If (Prn_Msg.rowStr("ForX-FK-Print") AndAlso Factor = FactorKinds.ForoshKala AndAlso
            KindVahed.K_Vahed = 1 AndAlso dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceFoo").ToString <> "") And
            dtFactor.Rows(grdFactor.CurrentRowIndex)("PriceFoo").ToString <> "0" Then
            ' The barcode flag is set before the Enter handler is invoked directly.
            barcode = True
            grdFactor_EnterKeyPressed(Nothing, Nothing)
        End If

        ' The keyboard input language is switched back to the culture in lan_fa when the cell is
        ' left.
        InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(lan_fa)

    End Sub

#End Region

End Class
End Namespace
