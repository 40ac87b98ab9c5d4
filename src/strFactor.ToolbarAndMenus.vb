' Handles the toolbar, menu and grid events of the strFactor form. When a cell is left, the grid
' computes the row's Andaze from Abzar, Tol, Arz and Tdad and locks or unlocks that column. The
' previous and next buttons and leaving txtNo each pick an invoice number, close any edit or
' reservation in progress, reload it with CopyFactor and refresh the title. The print button opens
' a dropdown on frmMain, and each report handler sets the isArz, isEstandard, isEstandard2,
' is8Estandard and isA5 flags before calling OpenReport, OpenReport1 or OpenReportHavale.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Class_Library
Imports Component_Library.common
Imports Component_Library.MessageBox
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Component_Library
Imports الماس
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System
Imports Class_Library.Functions
Imports Class_Library.classSanadData
Imports System.Object
Namespace الماس
Partial Public Class strFactor
    Inherits clsForm
#Region "Parameter"
#End Region
#Region " Windows Form Designer generated code "

#End Region

    Private Sub col3Vahed_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colTol.txtLeave, colArze.txtLeave, colTdad.txtLeave, colTolAbzar.txtLeave
        Dim a, b, c, h As String
        a = dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Abzar").ToString
        b = dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Tol").ToString
        c = dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Arz").ToString
        h = dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Tdad").ToString

        colNum.ReadOnly = False
        ' And binds tighter than Or, so this exits when a and b are both empty, or c or h is
        ' empty, or the grid is read-only. colNum was already made editable above, so an early
        ' exit leaves it editable.
        If (a = "" And b = "" Or c = "" Or h = "" Or grdFactor.ReadOnly = True) Then Exit Sub

        ' Andaze is recomputed only when one of the four cell values differs from tmpStr, tmp1,
        ' tmp2 or tmp3.
        If tmpStr <> a Or tmp1 <> b Or tmp2 <> c Or tmp3 <> h Then
            'محاسبه اندازه
            If a = N_Abzar Or a = "" Then
                ' The strings convert implicitly to numbers. For example, b=200, c=100, h=2 with
                ' isStandard false gives 200*100*2/10000 = 4.
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Andaze") = b * c * h / IIf(Prn_Msg.rowStr("isStandard"), 1, 10000)
            Else
                ' Multiplying by 1 makes each operand numeric, so + adds rather than concatenates
                ' strings. For example, a=50, c=30, h=3 with isStandard false gives
                ' (50+30)*2*3/100 = 4.8.
                dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Andaze") = (a * 1 + c * 1) * 2 * h / IIf(Prn_Msg.rowStr("isStandard"), 1, 100)
            End If
            colNum.txt = dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Andaze")
        End If
        'غیر فعال کردن ستون اندازه
        If a = N_Abzar And b = N_Abzar Or c = N_Abzar Or _
            h = N_Abzar And Not grdFactor.ReadOnly Then
            colNum.ReadOnly = False
        Else
            colNum.ReadOnly = True
        End If

    End Sub

    Private Sub grdFactor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdFactor.KeyDown
        ' Ctrl+Delete deletes a row only while btnRowDel is visible.
        If e.Control And e.KeyCode = System.Windows.Forms.Keys.Delete And btnRowDel.Visible Then btnRowDel_Click(Nothing, Nothing)
    End Sub
#Region "  Toolbar & Menu  "
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' An empty txtNo falls back to the number kept in its Tag.
        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub
        If txtNo.Text = "" Then txtNo.Text = txtNo.Tag
        Dim dr As SqlDataReader
        ' Finds the largest number below the current one for the same fKind.
        Dim Sqls As New SqlCommand("Select Max(no) From Factor_A Where code = " + fKind.ToString + _
                        " And no < @no", DBYear)
        Sqls.Parameters.AddWithValue("@no", txtNo.Text)
        dr = Sqls.ExecuteReader
        Try
            dr.Read()
            ' When no lower number exists, Max returns NULL, and assigning DBNull to Text throws.
            ' The Catch then closes the reader and the form stays on the current invoice.
            txtNo.Text = dr(0)
            ' The reader is closed before the calls below, which may run further commands on
            ' DBYear.
            dr.Close()
            inEdit = False
            ' An existing invoice open for editing leaves edit mode, while a new one (F_Factor =
            ' -1) releases its reservation under the Tag number.
            If F_Factor <> -1 And Not grdFactor.ReadOnly Then
                Call ExitFromEditFactor()
            ElseIf F_Factor = -1 And Not grdFactor.ReadOnly Then
                ExitFromReserv("Factor" + Class_Library.Functions.SetCode(fKind, 2), txtNo.Tag)
            End If
            CopyFactor(txtNo.Text, False)
            Get_nameUser()
            EnableBtn(inEdit)
            lblTitle.Text = "فروش کالا - " + factorName + " شماره:" + txtNo.Text
        Catch ex As Exception
            dr.Close()
        End Try

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub
        If txtNo.Text = "" Then txtNo.Text = txtNo.Tag
        Dim dr As SqlDataReader
        ' Mirrors btnPreview_Click, using the smallest number above the current one.
        Dim Sqls As New SqlCommand("Select Min(no) From Factor_A Where code = " + fKind.ToString + _
                         " And no > @no", DBYear)
        Sqls.Parameters.AddWithValue("@no", txtNo.Text)
        dr = Sqls.ExecuteReader
        Try
            dr.Read()
            txtNo.Text = dr(0)
            dr.Close()
            inEdit = False
            If F_Factor <> -1 And Not grdFactor.ReadOnly Then
                Call ExitFromEditFactor()
            ElseIf F_Factor = -1 And Not grdFactor.ReadOnly Then
                ExitFromReserv("Factor" + Class_Library.Functions.SetCode(fKind, 2), txtNo.Tag)
            End If
            CopyFactor(txtNo.Text, False)
            Get_nameUser()
            EnableBtn(inEdit)
            lblTitle.Text = "فروش کالا - " + factorName + " شماره:" + txtNo.Text
        Catch ex As Exception
            dr.Close()
        End Try
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The handler re-checks enabled and visible, so calling it directly does nothing when the
        ' button is unavailable.
        If Not btnNew.Enabled Or Not btnNew.Visible Then Exit Sub
        If Not sysAccess.U_ADD Then
            Class_Library.MessageBox.ShowMessage(msgNoAccessAdd, Class_Library.MessageBox.MessageDlgType.Error) : Exit Sub
        End If
        Call NewSanad()
    End Sub

    Private Sub txtNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNo.Leave
        If txtNo.Text <> txtNo.Tag And F_Factor >= -1 Then
            ' A changed number is loaded only when ExistPayment returns True for it.
            If ExistPayment(txtNo.Text) = False Then Exit Sub
            Call ExitFromEditFactor()
            ExitFromReserv("Factor" + Class_Library.Functions.SetCode(fKind, 2), txtNo.Tag)
            inEdit = False
            ' F_Factor takes the typed number by implicit conversion, and CopyFactor loads that
            ' invoice.
            F_Factor = txtNo.Text
            CopyFactor(F_Factor, False)
            EnableBtn(FormStatus.Show)
            lblTitle.Text = "فروش کالا - " + factorName + " شماره:" + txtNo.Text
        ElseIf txtNo.Text <> txtNo.Tag And F_Factor = -1 And Not grdFactor.ReadOnly Then
            ExitFromReserv("Factor" + Class_Library.Functions.SetCode(fKind, 2), txtNo.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the first dsanad_A row for this number and fKind has a code that
    ''' converts to True. An empty number returns False at once. A missing row or a NULL code throws
    ''' inside the Try and also yields False.
    ''' </summary>
    Public Function ExistPayment(ByVal no As String) As Boolean
        Dim dr As SqlDataReader = Nothing
        If no = "" Then Return False
        Dim Sqls As New SqlCommand("Select code from dsanad_A where no_factor=@no and code_factor_kind = " & fKind, DBYear)
        Sqls.Parameters.AddWithValue("@no", no)
        Try
            dr = Sqls.ExecuteReader
            dr.Read()
            If CBool(dr(0)) Then Return True
        Catch ex As Exception
        Finally
            ' The reader is closed whether the query succeeded or failed.
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return False
    End Function
    Private Sub lblTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.TextChanged
        ' Keeps the window caption equal to the title label.
        Me.Text = lblTitle.Text
    End Sub
    Public Sub فاکتورفروشToolStripMenuItem_Click()
        ' The report index returned by StartLoadReport is stored in indxRpt before the report
        ' opens. Here all five flags are cleared and OpenReport1 is used.
        indxRpt = frmMain.StartLoadReport(factorName)
        isArz = False : isEstandard = False : isEstandard2 = False : is8Estandard = False : isA5 = False
        Call OpenReport1()
    End Sub
    Public Sub فاکتورفروشاستانداردToolStripMenuItem_Click()
        ' Each menu handler sets all five flags so that at most one is True before the shared
        ' report call.
        isArz = False : isEstandard = True : isEstandard2 = False : is8Estandard = False : isA5 = False
        Call OpenReport()
    End Sub
    Public Sub فاکتورفروشاستاندارد2ToolStripMenuItem_Click()
        isArz = False : isEstandard = False : isEstandard2 = True : is8Estandard = False : isA5 = False
        Call OpenReport()
    End Sub
    Public Sub فاکتور8سانتیاستانداردToolStripMenuItem_Click()
        indxRpt = frmMain.StartLoadReport(factorName)
        isArz = False : isEstandard = False : isEstandard2 = False : is8Estandard = True : isA5 = False
        Call OpenReport()
    End Sub
    Public Sub فاکتورارزیToolStripMenuItem_Click()
        isArz = True : isEstandard = False : isEstandard2 = False : is8Estandard = False : isA5 = False
        Call OpenReport()
    End Sub
    Public Sub A5ToolStripMenuItem_Click()
        isArz = False : isEstandard = False : isEstandard2 = False : is8Estandard = False : isA5 = True
        Call OpenReport()
    End Sub
    Public Sub حوالهانبارToolStripMenuItem_Click()
        Call OpenReportHavale()
    End Sub
    Public Overrides Sub btnPrint_Click()
        ' Printing needs both the enabled flag and the U_List permission before the frmMain print
        ' dropdown opens.
        If Not btnPrintEnabled Then Exit Sub
        If Not sysAccess.U_List Then
            Class_Library.MessageBox.ShowMessage(msgNoAccessList, Class_Library.MessageBox.MessageDlgType.Error) : Exit Sub
        End If
        frmMain.btnPrint2.ShowDropDown()
    End Sub

#End Region
End Class
End Namespace
