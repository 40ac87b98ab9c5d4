' Drives the ledger grid for a chosen person, item or account period. It opens the source document
' behind the selected row and reruns btnRefresh_Click when the date or warehouse filters change.
' It also shades the current and checked rows, computes a weighted average age of balances, and
' exports the table to a new Excel workbook. Rows live in dtCbtPrsn and are read through
' dvCbtPrsn, with cm.Position or the grid's CurrentRowIndex picking the row. The changed flag
' links TextChanged and Leave on the date boxes, and fName decides which mode the form runs in.
Imports Component_Library
Imports Class_Library
Imports System.Globalization
Imports Microsoft.Office.Interop
Imports System.Threading

Namespace الماس
Partial Public Class misPrsnKalaPriod
    Inherits clsForm

    Private cm As CurrencyManager
    ''' <summary>
    ''' Index into grdCbtPrsn.TableStyles whose "ch" column style colCheck_BoolValueChanged ends and
    ''' restarts edits on.
    ''' </summary>
    Private styleIndx As Short

    ''' <summary>
    ''' Fill for rows whose check column is true; currentRowBackBrush, for the current row, takes
    ''' precedence in col_SetCellFormat.
    ''' </summary>
    Private disabledBackBrush As Brush
    Private currentRowBackBrush As Brush

    ''' <summary>
    ''' Mode of the form, compared against frmName values; MISKalaPriod makes OK a plain refresh,
    ''' and only MISPrsnPriod and MISHsbPeriod let btnAvg compute anything.
    ''' </summary>
    Private fName As frmName

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' In item mode OK only reloads; in the other modes it opens the document behind the
        ' current row, chosen by its TypeF text. An empty table exits before cm.Position is read,
        ' and a TypeF matching none of the five cases opens nothing.
        If (fName = frmName.MISKalaPriod) Then
            btnRefresh_Click()
        Else
            If dtCbtPrsn.Rows.Count = 0 Then Exit Sub

            If dvCbtPrsn(cm.Position)("TypeF") = "Factor" Then
                With frmMain
                    ' Factor rows carry their key in F_F and their kind in the Factor column,
                    ' which KindOfFactor maps; the other four kinds take S_No as the document
                    ' number.
                    .frmFactor = New strFactor(KindOfFactor)
                    .frmFactor.MdiParent = frmMain
                    .frmFactor.F_Factor = dvCbtPrsn(cm.Position)("F_F")
                    .frmFactor.Show()
                End With

            ElseIf dvCbtPrsn(cm.Position)("TypeF") = "Sanad" Then
                With frmMain
                    .frmSanad = New accSanad
                    .frmSanad.MdiParent = frmMain
                    .frmSanad.S_Sanad = dvCbtPrsn(cm.Position)("S_No")
                    .frmSanad.Show()
                End With

            ElseIf dvCbtPrsn(cm.Position)("TypeF") = "Daryaft" Then
                With frmMain
                    .frmD = New cbnDP(cbnDP.frmName.Daryaft)
                    .frmD.MdiParent = frmMain
                    .frmD.P_No = dvCbtPrsn(cm.Position)("S_No")
                    .frmD.Show()
                End With

            ElseIf dvCbtPrsn(cm.Position)("TypeF") = "Pardakht" Then
                With frmMain
                    .frmP = New cbnDP(cbnDP.frmName.Pardakht)
                    .frmP.MdiParent = frmMain
                    .frmP.P_No = dvCbtPrsn(cm.Position)("S_No")
                    .frmP.Show()
                End With

            ElseIf dvCbtPrsn(cm.Position)("TypeF") = "Khadamat" Then
                With frmMain
                    .frmKh = New cbnKhadamat(cbnKhadamat.frmName.Khadamat)
                    .frmKh.MdiParent = frmMain
                    .frmKh.Kh_No = dvCbtPrsn(cm.Position)("S_No")
                    .frmKh.Show()
                End With
            End If

        End If

    End Sub

    Private Function KindOfFactor() As strFactor.FactorKinds
        ' Maps the row's Factor value, compared against enuFactorKind members, to the
        ' strFactor.FactorKinds member of the same name, one case per kind, fourteen in all.
        Select Case dvCbtPrsn(cm.Position)("Factor")
            Case enuFactorKind.KharidKala
                Return strFactor.FactorKinds.KharidKala
            Case enuFactorKind.RasidEnteghali
                Return strFactor.FactorKinds.RasidEnteghali
            Case enuFactorKind.TadilEzafe
                Return strFactor.FactorKinds.TadilEzafe
            Case enuFactorKind.GhabzBargasht
                Return strFactor.FactorKinds.GhabzBargasht
            Case enuFactorKind.VorodTolid
                Return strFactor.FactorKinds.VorodTolid
            Case enuFactorKind.MarjoForosh
                Return strFactor.FactorKinds.MarjoForosh
            Case enuFactorKind.ForoshKala
                Return strFactor.FactorKinds.ForoshKala
            Case enuFactorKind.HavaleEnteghal
                Return strFactor.FactorKinds.HavaleEnteghal
            Case enuFactorKind.TadilKasr
                Return strFactor.FactorKinds.TadilKasr
            Case enuFactorKind.HavaleMasraf
                Return strFactor.FactorKinds.HavaleMasraf
            Case enuFactorKind.MarjoKharid
                Return strFactor.FactorKinds.MarjoKharid
            Case enuFactorKind.ForoshAmani
                Return strFactor.FactorKinds.ForoshAmani
            Case enuFactorKind.PishFactor
                Return strFactor.FactorKinds.PishFactor
            Case enuFactorKind.SefareshKharid
                Return strFactor.FactorKinds.SefareshKharid
        End Select
    End Function

    Private Sub txtDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateFrom.Leave, txtDateTo.Leave
        ' changed is set by txt_TextChanged, so leaving a date box refreshes only after an edit
        ' and only when a person name is present; clearing the flag first keeps a second Leave
        ' without edits from refreshing again.
        If txtPrsnName.Text <> "" And changed Then
            changed = False
            btnRefresh_Click()
        End If
    End Sub

    Private Sub grdCbtPrsn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdCbtPrsn.KeyDown
        Try
            ' Space toggles the ch mark of the current row: 0 becomes 1 and any other value
            ' becomes 0. Any exception is swallowed, so a failed toggle leaves the row unchanged
            ' without a message.
            If e.KeyCode = Keys.Space Then
                If dvCbtPrsn(grdCbtPrsn.CurrentRowIndex)("ch") = 0 Then
                    dvCbtPrsn(grdCbtPrsn.CurrentRowIndex)("ch") = 1
                Else
                    dvCbtPrsn(grdCbtPrsn.CurrentRowIndex)("ch") = 0
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub col_SetCellFormat(ByVal sender As Object, ByVal e As Component_Library.DataGridFormatCellEventArgs) Handles colKala.SetCellFormat, colVNum.SetCellFormat, colVMab.SetCellFormat, colSMab.SetCellFormat, colMNum.SetCellFormat, colMMab.SetCellFormat, colSNum.SetCellFormat, colRadif.SetCellFormat, colDate.SetCellFormat, colNo.SetCellFormat, colSharh.SetCellFormat, colBed.SetCellFormat, colBes.SetCellFormat, colMande.SetCellFormat, colIsBed.SetCellFormat, colCheck.SetCellFormat, colKind.SetCellFormat
        Try
            ' The current row's highlight wins over the checked shading; rows neither current nor
            ' checked keep the default brush. Every listed column shares this handler so the whole
            ' row is painted alike.
            If e.Row = grdCbtPrsn.CurrentRowIndex Then
                e.BackBrush = currentRowBackBrush
            Else
                If CBool(grdCbtPrsn.Item(e.Row, nCheck)) Then
                    e.BackBrush = disabledBackBrush
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub colCheck_BoolValueChanged(ByVal sender As Object, ByVal e As BoolValueChangedEventArgs) Handles colCheck.BoolValueChanged
        ' Ending the edit commits the new check value to the row before RefreshRow repaints it, so
        ' the shading reads the new value; editing then resumes on the same cell.
        grdCbtPrsn.EndEdit(grdCbtPrsn.TableStyles(styleIndx).GridColumnStyles("ch"), e.Row, False)
        RefreshRow(e.Row)
        grdCbtPrsn.BeginEdit(grdCbtPrsn.TableStyles(styleIndx).GridColumnStyles("ch"), e.Row)

    End Sub

    Private Sub RefreshRow(ByVal row As Integer)
        Dim r As Rectangle = grdCbtPrsn.GetCellBounds(row, nCheck)
        ' Only the strip from the check cell's right edge across the grid width is invalidated, so
        ' the columns to the right of the check column repaint with the new background. For
        ' example, a check cell with Right 120 in a 600-wide grid invalidates from x 120 over a
        ' width of 600.
        r = New Rectangle(r.Right, r.Top, grdCbtPrsn.Width, r.Height)
        grdCbtPrsn.Invalidate(r)
    End Sub


    Private Sub txtCodeK_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAnbar.DropDown
        ' Opens the warehouse code picker bound to cmbAnbar; its choice comes back through
        ' PopupMenu_Closed.
        PopupMenu = New dlgAccMenuCode(dlgAccMenuCode.BankName.Anbar, "", 2, cmbAnbar)
    End Sub

    Private Sub PopupMenu_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu.Closed

        ' An empty returnCode means nothing was picked, so both boxes keep their text.
        If PopupMenu.returnCode <> "" Then
            txtAnbar.Text = PopupMenu.returnTitle
            cmbAnbar.Text = PopupMenu.returnCode
        End If

        PopupMenu.Dispose()
        ' The Tag holds the selected person, and an empty Tag means none. The refresh runs even
        ' when the popup returned no code.
        If txtPrsnName.Tag <> "" Then
            btnRefresh_Click()
        End If
    End Sub

    Private Sub cmbAnbar_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAnbar.Leave
        Dim cmtxtK As SqlClient.SqlCommand
        Dim cmdK As SqlClient.SqlDataReader

        If cmbAnbar.Text = "" Then
            txtAnbar.Text = ""
            Exit Sub
        End If

        ' Looks up the typed code, and the first two result columns fill txtAnbar and cmbAnbar. A
        ' code with no match makes Read return false and the column read throw, so the Catch
        ' blanks txtAnbar and closes the reader without refreshing.
        cmtxtK = New SqlClient.SqlCommand("Select Kol,Moeen,Tafzili1,Tafzili2 from HB.dbo.Anbar where Code=@Code", DBYear)
        cmtxtK.Parameters.AddWithValue("@Code", cmbAnbar.Text)
        cmdK = cmtxtK.ExecuteReader

        Try

            txtAnbar.Text = ""
            cmdK.Read()

            txtAnbar.Text = cmdK(0).ToString
            cmbAnbar.Text = cmdK(1).ToString

            cmdK.Close()
            ' A refresh follows only when a person name is present.
            If txtPrsnName.Text <> "" Then
                btnRefresh_Click()
            End If

        Catch
            txtAnbar.Text = ""
            cmdK.Close()
        End Try
    End Sub

    Private Sub btnAvg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvg.Click
        Dim msaleDiff, avgdiff As Double
        Dim diff As Integer
        msaleDiff = 0
        avgdiff = 0

        ' Weighted average age in days of the rows with Lnk below 3, each weighted by Mande, or by
        ' Kala when Mande is 0. For example, Mande 100 dated 10 days ago and Mande 300 dated 2
        ' days ago give (1000 + 600) / 400 = 4. A zero total weight blanks the box instead of
        ' dividing.
        If fName = frmName.MISPrsnPriod Or fName = frmName.MISHsbPeriod Then
            Dim drr As DataRow
            For Each drr In dtCbtPrsn.Select("Lnk < 3")
                Dim frmdate, todate As Date
                ' The row's Date text goes through clsDate.ShToMi before the days up to now are
                ' counted.
                frmdate = clsDate.ShToMi(drr("Date"))
                todate = Date.Now
                diff = DateDiff(DateInterval.Day, frmdate, todate)

                msaleDiff += IIf(drr("Mande") = 0, drr("Kala"), drr("Mande"))
                avgdiff += IIf(drr("Mande") = 0, drr("Kala"), drr("Mande")) * diff
            Next

            If msaleDiff <> 0 Then
                txtAvgDiff.Text = Math.Round(avgdiff / msaleDiff)
            Else
                txtAvgDiff.Text = ""
            End If
        End If
    End Sub

#Region "فایل اکسل"

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Try
            Dim xlapp As Excel.Application
            xlapp = New Excel.Application
            Dim xlSheet As Excel.Worksheet

            Dim oldCI As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            ' Cells are written under the en-US culture, and the culture saved in oldCI is put
            ' back once the export completes.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

            ' Excel is made visible before filling, so the user sees the new workbook; nothing is
            ' saved or closed here.
            xlapp.Visible = True

            Dim xlBook As Excel.Workbook = xlapp.Workbooks.Add
            xlSheet = DirectCast(xlBook.Worksheets.Add(), Excel.Worksheet)

            DataTableToExcelSheet(dtCbtPrsn, xlSheet, 2, 0)

            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "ایجاد فایل اکسل")
        End Try

    End Sub

    Public Sub DataTableToExcelSheet(ByVal dt As DataTable, ByVal objSheet As Excel.Worksheet, ByVal nStartRow As Integer, ByVal nStartCol As Integer)
        ' Headers go to fixed cells in row 1, columns 1 to 7, whatever nStartRow and nStartCol
        ' are; data starts at nStartRow and shifts right by nStartCol.
        objSheet.Cells(1, 1) = "تاريخ"
        objSheet.Cells(1, 2) = "شماره سند"
        objSheet.Cells(1, 3) = "بدهکار"
        objSheet.Cells(1, 4) = "بستانکار"
        objSheet.Cells(1, 5) = "مانده"
        objSheet.Cells(1, 6) = "کالا"
        objSheet.Cells(1, 7) = "توضيح"

        Dim I As Integer = 0, J As Integer = 0
        For I = 0 To dt.Rows.Count - 1
            objSheet.Cells(nStartRow + J, nStartCol + 1) = dt.Rows(I)("Date")
            objSheet.Cells(nStartRow + J, nStartCol + 2) = dt.Rows(I)("S_No")
            objSheet.Cells(nStartRow + J, nStartCol + 3) = dt.Rows(I)("Bed")
            objSheet.Cells(nStartRow + J, nStartCol + 4) = dt.Rows(I)("Bes")
            objSheet.Cells(nStartRow + J, nStartCol + 5) = dt.Rows(I)("Mande")
            objSheet.Cells(nStartRow + J, nStartCol + 6) = dt.Rows(I)("Kala")
            objSheet.Cells(nStartRow + J, nStartCol + 7) = dt.Rows(I)("txt")
            objSheet.Cells(nStartRow + J, nStartCol + 8) = dt.Rows(I)("Kind")
            J += 1
        Next

    End Sub

#End Region

    Public Enum FactorKinds
        KharidKala
        RasidEnteghali
        TadilEzafe
        GhabzBargasht
        VorodTolid
        MarjoForosh
        ForoshKala
        HavaleEnteghal
        TadilKasr
        HavaleMasraf
        MarjoKharid
        ForoshAmani
        PishFactor
        SefareshKharid
    End Enum

    ''' <summary>
    ''' Explicit values 0 to 2 select the mode held in fName.
    ''' </summary>
    Public Enum frmName
        MISPrsnPriod = 0
        MISKalaPriod = 1
        MISHsbPeriod = 2
    End Enum

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateFrom.TextChanged, txtDateTo.TextChanged
        ' Marks the date filter dirty so the next Leave of a date box triggers one refresh.
        changed = True
    End Sub

    Private Sub cmbPrsn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrsn.Load
    End Sub
End Class
End Namespace
