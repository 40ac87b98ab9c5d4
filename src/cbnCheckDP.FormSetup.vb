' Sets up a form that shows two grids, each bound through a DataView to its own in-memory table.
' The first SizeChanged runs SetForm and then SetDataTable, guarded by frmLoad. Load either starts
' a new record or copies an existing one by P_No. When mformName is frmName.Daryafti the setup
' picks table style 0 and kind 4; any other value picks style 1 and kind 5.
Imports System.Data.SqlClient
Imports System.data.OleDb
Imports Component_Library

Namespace الماس
Partial Public Class cbnCheckDP
    Inherits clsForm

#Region " Windows Form Designer generated code "

#End Region

#Region " Code Added by the Developer "


    ''' <summary>
    ''' Only the two listed form kinds change any controls; any other mformName leaves the designer
    ''' settings as they are.
    ''' </summary>
    Private Sub SetForm()
        Select Case mformName
            Case frmName.Daryafti
                btnPrint3Visible = True
                btnPrintVisible = False
            Case frmName.Pardakhti
                cmbKindC.Visible = False
                lblKindC.Visible = False
                lblAcc1.Text = "ﺕﺎﺳﺆﻣ«"
                lblAcc2.Text = "©"
        End Select
    End Sub

    ''' <summary>
    ''' Both tables get the same fourteen columns; only Sum1 is typed Int32, and the others default
    ''' to String.
    ''' </summary>
    Private Sub SetDataTable()
        'table
        dt1.Columns.Add("Num1")
        dt1.Columns.Add("Txt1")
        dt1.Columns.Add("Sum1", Type.GetType("System.Int32"))
        dt1.Columns.Add("Txt2")
        dt1.Columns.Add("Num2")
        dt1.Columns.Add("DName1")
        dt1.Columns.Add("DName2")
        dt1.Columns.Add("Num4")
        dt1.Columns.Add("Txt3")
        dt1.Columns.Add("Datee")
        dt1.Columns.Add("BankName")
        dt1.Columns.Add("Day1")
        dt1.Columns.Add("Day2")
        dt1.Columns.Add("Day3")

        dt2.Columns.Add("Num1")
        dt2.Columns.Add("Txt1")
        dt2.Columns.Add("Sum1", Type.GetType("System.Int32"))
        dt2.Columns.Add("Txt2")
        dt2.Columns.Add("Num2")
        dt2.Columns.Add("DName1")
        dt2.Columns.Add("DName2")
        dt2.Columns.Add("Num4")
        dt2.Columns.Add("Txt3")
        dt2.Columns.Add("Datee")
        dt2.Columns.Add("BankName")
        dt2.Columns.Add("Day1")
        dt2.Columns.Add("Day2")
        dt2.Columns.Add("Day3")

        dv1.Table = dt1
        dv2.Table = dt2

        ' Rows can be edited in the grids, but not added or deleted there.
        dv1.AllowDelete = False
        dv1.AllowNew = False
        dv2.AllowDelete = False
        dv2.AllowNew = False

        grd1.DataSource = dv1
        grd2.DataSource = dv2

        ' A grid uses a table style only when its MappingName equals the bound table's name, so
        ' this picks style 0 or style 1 for each grid.
        grd1.TableStyles(IIf(mformName = frmName.Daryafti, 0, 1)).MappingName = dv1.Table.TableName
        grd2.TableStyles(IIf(mformName = frmName.Daryafti, 0, 1)).MappingName = dv2.Table.TableName

        grd1.SetColumnSize = IIf(mformName = frmName.Daryafti, 0, 1)
        grd2.SetColumnSize = grd1.SetColumnSize

        grd1.Width -= 1
        grd2.Width -= 1

        cmdInsHdr.Connection = DBYear
        cmdSetEditPayment.Connection = DBYear
        cmdEditHdr.Connection = DBYear
        cmdDelPayment.Connection = DBYear
        cmdDelITM.Connection = DBYear

        kind = IIf(mformName = frmName.Daryafti, 4, 5)

        ' cm1 and cm2 are the form's binding managers for the same views the grids show, which
        ' gives access to their current row position.
        cm1 = BindingContext.Item(dv1)
        cm2 = BindingContext.Item(dv2)
    End Sub

    Private Sub cbnCheckDP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AccAK()
        ' A P_No of -1 starts a new record; any other value loads that payment, opened for editing
        ' or read-only depending on inEdit.
        If P_No = -1 Then
            NewSanad()
        Else
            CopyPayment(P_No)
            If inEdit = True Then
                EnableBtn(FormStatus.Edit)
                txtMarkaz.Text = sysLogin.MarkzName
                txtMarkaz.Tag = sysLogin.MarkzCode
            Else
                EnableBtn(FormStatus.Show)
            End If
        End If
        grd1.Tip = Tip
        grd2.Tip = Tip
        ' cmbField must hold at least two items, or this line throws.
        cmbField.SelectedIndex = 1
        Me.WindowState = FormWindowState.Maximized
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cbnCheckDP_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Once frmLoad is set, later resizes return here, so the columns are never added a second
        ' time, which would throw on the duplicate names.
        If frmLoad = True Then Exit Sub
        frmLoad = True
        Me.Cursor = Cursors.WaitCursor
        SetForm()
        SetDataTable()
    End Sub
#End Region

End Class

End Namespace
