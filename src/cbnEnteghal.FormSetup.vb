' Prepares the transfer form's cheque grid and document commands, then opens either a new transfer
' or an existing one. The load handler configures amount formatting and the detail group, then
' calls SetDataTable. It then branches on P_No to start a blank document or to load one through
' CopyPayment. SetDataTable must run first, because both branches rely on the prepared table, the
' bound grid and the commands' connection.
Imports System.Data.SqlClient
Imports Component_Library

Namespace الماس
Partial Public Class cbnEnteghal
    Inherits clsForm

    Dim WithEvents PopupCode1 As dlgAccMenuAcc
    Dim WithEvents PopupCode2 As dlgAccMenuAcc
    Dim WithEvents PopupCheck As dlgAccMenuCheck


    ''' <summary>
    ''' Builds the untyped (string) columns of the cheque grid and the columns of enteghal_d, binds
    ''' it and assigns the year connection to the document commands.
    ''' </summary>
    Private Sub SetDataTable()
        dtNghdBnk.Columns.Add("ID")
        dtNghdBnk.Columns.Add("TypeChek")
        dtNghdBnk.Columns.Add("NumChek")
        dtNghdBnk.Columns.Add("DateChek")
        dtNghdBnk.Columns.Add("CodeBank")
        dtNghdBnk.Columns.Add("CodeBankName")
        dtNghdBnk.Columns.Add("NumHesab")
        dtNghdBnk.Columns.Add("CodeShoabe")
        dtNghdBnk.Columns.Add("NameShoabe")
        dtNghdBnk.Columns.Add("PayeName")
        dtNghdBnk.Columns.Add("Arz")
        dtNghdBnk.Columns.Add("Mabl")
        dtNghdBnk.Columns.Add("MoRefCode")
        dtNghdBnk.Columns.Add("MoRefName")
        dtNghdBnk.Columns.Add("FromCode2")
        dtNghdBnk.Columns.Add("Code2Name")
        ' The row columns the handlers and the grid read (Mablagh, Acc1, fld_*, Code1 …), as
        ' CopyPayment's Fill gives them, so that a new transfer has them too.
        Call New SqlDataAdapter("select * from enteghal_d where 1=0", DBYear).Fill(dtNghdBnk)
        dvNghdBnk.Table = dtNghdBnk
        ' The view blocks adding and deleting rows from the grid, so rows change only through
        ' code.
        dvNghdBnk.AllowDelete = False
        dvNghdBnk.AllowNew = False
        grdNghdBnk.DataSource = dvNghdBnk
        grdNghdBnk.TableStyles(0).MappingName = dvNghdBnk.Table.TableName
        ' All five document commands share the year connection; they fail if DBYear is not set
        ' when they run.
        cmdInsHdr.Connection = DBYear
        cmdSetEditPayment.Connection = DBYear
        cmdEditHdr.Connection = DBYear
        cmdDelPayment.Connection = DBYear
        cmdDelITM.Connection = DBYear
        ' Form names other than these three leave kind and the column headers unchanged.
        Select Case mformName
            Case frmName.Ashkhas
                kind = 3
            Case frmName.Hesabha
                kind = 6
                colCodeName1.HeaderText = "شرح طرف مقابل"
                colCodeName2.HeaderText = "شرح مدارک"
            Case frmName.PCheckM
                kind = 8
                colCodeName1.HeaderText = "شرح مدارک"
                colCodeName2.HeaderText = "شرح طرف مقابل"
        End Select
        ' The same permission entry drives both properties, so the amount box is either editable
        ' and enabled or read-only and disabled.
        txtMabD.ReadOnly = Not Prn_Msg.rowStr("cbnQabz")
        txtMabD.Enabled = Prn_Msg.rowStr("cbnQabz")
    End Sub

    Private Sub cbnDaryaft_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        AccAK()
        ' When K_Float is zero, the amount column keeps its default mask.
        If KindVahed.K_Float <> 0 Then
            colMab.MaskType = DataGridTextBoxColumnControl.Type.FLOAT
            colMab.MaxFloatLength = KindVahed.K_Float
        End If

        ' The detail group and status label appear only when the form is opened for a name other
        ' than Ashkhas.
        If mformName <> frmName.Ashkhas Then
            ToolStripStatusLabel1.Text = "تفضیل : "
            GroupBox2.Visible = True
        Else
            GroupBox2.Visible = False
            ToolStripStatusLabel1.Text = ""
        End If

        grdNghdBnk.Tip = Tip
        SetDataTable()
        ' A P_No of -1 starts a new document; any other value is loaded as an existing payment.
        If P_No = -1 Then
            NewSanad()
        Else
            CopyPayment(P_No)
            ' In edit mode the centre box takes the logged-in user's centre.
            If inEdit Then

                EnableBtn(FormStatus.Edit)
                txtMarkaz.Text = sysLogin.MarkzName
                txtMarkaz.Tag = sysLogin.MarkzCode
            Else
                EnableBtn(FormStatus.Show)
            End If
        End If

        Me.WindowState = FormWindowState.Maximized
        Me.Cursor = Cursors.Default
    End Sub

End Class
End Namespace
