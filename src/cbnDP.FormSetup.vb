' Prepares the cbnDP form when it loads. SetForm sets labels, combo choices and grid column
' positions by mformName, and SetDataTable builds and binds the line table. The Load handler runs
' both before it starts a new record or calls CopyPayment for an existing P_No, since the table
' style and column index fields depend on mformName. EnableBtn then picks button visibility for
' new, edit or show states, and EnableForm switches the input controls between editable and
' read-only.
Imports System.Data.SqlClient
Imports System.data.sql
Imports CrystalDecisions.CrystalReports.Engine
Imports Component_Library
Imports System.Drawing.Printing


Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm

#Region " Windows Form Designer generated code "

#End Region

#Region "popup Menu"

    ''' <summary>
    ''' Declared WithEvents so handlers in this class can attach to their events with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents PopupMoshtari As dlgAccMenuCode
    Private WithEvents PopupGhest As dlgAccMenuCode
    Private WithEvents PopupCode As dlgAccMenuAcc
    Private WithEvents PopupCheck As dlgAccMenuCheck

#End Region

#Region "SetForm"

    Private Sub SetForm()

        ' The n fields hold grid column positions. Pardakht puts code and name first, while
        ' Daryaft puts them fifth and sixth, so code that reads cells through these fields follows
        ' the mode. Any other mode leaves them as they were.
        Select Case mformName
            Case frmName.Daryaft
                nStatus = 1
                nCheck = 2
                nDate = 3
                nKind = 4
                nCode = 5
                nCodeName = 6
                nMab = 7

            Case frmName.Pardakht
                lblDP.Text = "پرداخت"
                lblKharidForosh.Text = "فروش"

                nCode = 1
                nCodeName = 2
                nStatus = 3
                nCheck = 4
                nDate = 5
                nKind = 6
                nMab = 7

        End Select

        ' Both modes get the same two payment kinds in colKindDP.
        colKindDP.Add2ComboBox("نقدي")
        colKindDP.Add2ComboBox("حواله بانکی")


        Dim i As Integer
        ' Hides every status strip item, whatever the mode.
        For i = 0 To StatusStrip1.Items.Count - 1
            StatusStrip1.Items(i).Visible = False
        Next

        ' Inside a factor, Save moves 550 pixels left and is anchored bottom-left so it keeps that
        ' place on resize. Close is shown and Save is relabelled.
        If inFactor Then
            btnRowDel.Left += 100
            btnRowNew.Left += 105

            btnSave.Left -= 550
            btnSave.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            lblSpace1.Visible = False

            btnClose.Visible = True
            btnSave.Text = "ثبت و خروج"

        End If

    End Sub

#End Region

#Region "SetDataTable"

    Private Sub SetDataTable()

        ' Daryaft gives 0, Pardakht gives 1, and any other mode gives 2. The index picks both the
        ' grid's table style and its column sizes below.
        styleIndx = IIf(mformName = frmName.Daryaft, 0, IIf(mformName = frmName.Pardakht, 1, 2))

        ' The named columns are added before the Fill, so they come first in the table. The Fill
        ' uses WHERE 1 = 0, which returns no rows and only appends the database table's columns.
        dtNghdBnk.Columns.Add("CodeBNK")
        dtNghdBnk.Columns.Add("Status")
        dtNghdBnk.Columns.Add("Check")
        dtNghdBnk.Columns.Add("Date")
        dtNghdBnk.Columns.Add("Kind")
        dtNghdBnk.Columns.Add("code")
        dtNghdBnk.Columns.Add("Name")
        dtNghdBnk.Columns.Add("Mab")
        dtNghdBnk.Columns.Add("Type").DefaultValue = 0
        dtNghdBnk.Columns.Add("EssTypeName").DefaultValue = ""
        dtNghdBnk.Columns.Add("EtebarTypeID").DefaultValue = 0
        dtNghdBnk.Columns.Add("Column12")
        dtNghdBnk.Columns.Add("Column13")
        dtNghdBnk.Columns.Add("Column14")
        dtNghdBnk.Columns.Add("Column15")
        dtNghdBnk.Columns.Add("Column16")
        dtNghdBnk.Columns.Add("Column17")
        dtNghdBnk.Columns.Add("Column18")
        dtNghdBnk.Columns.Add("Column19")
        dtNghdBnk.Columns.Add("Column20")
        dtNghdBnk.Columns.Add("Column21")
        dtNghdBnk.Columns.Add("Column22")
        dtNghdBnk.Columns.Add("Column23")
        dtNghdBnk.Columns.Add("Column24")
        ' The other line columns come from the database.
        Call New SqlDataAdapter("SELECT * FROM daryaft_nghd_bank WHERE 1 = 0", DBYear).Fill(dtNghdBnk)
        ' A new line's NoHsb and KSTNo are empty text, as colCheck_txtLeave and the save's check of an
        ' empty last line read them; a receipt's cheque fills NoHsb.
        dtNghdBnk.Columns("NoHsb").DefaultValue = ""
        dtNghdBnk.Columns("KSTNo").DefaultValue = ""

        dvNghdBnk.Table = dtNghdBnk
        ' With both flags off, the grid cannot add or delete rows through the view, so lines are
        ' added or removed by code on dtNghdBnk.
        dvNghdBnk.AllowDelete = False
        dvNghdBnk.AllowNew = False

        grdNghdBnk.DataSource = dvNghdBnk
        ' The table style applies only when its MappingName matches the bound table's name.
        grdNghdBnk.TableStyles(styleIndx).MappingName = dvNghdBnk.Table.TableName
        grdNghdBnk.SetColumnSize = styleIndx
        '-------col hide-slidding---------------------------------------------------
        grdNghdBnk.Width -= 1

        ' All six commands share the DBYear connection used by the schema Fill above.
        cmdInsHdr.Connection = DBYear
        cmdSetEditPayment.Connection = DBYear
        cmdEditHdr.Connection = DBYear
        cmdDelPayment.Connection = DBYear
        cmdDelITM.Connection = DBYear
        cmdInsITM.Connection = DBYear

        ' A non-zero K_Float switches colMab to float input and also serves as its maximum float
        ' length.
        If KindVahed.K_Float Then
            colMab.MaskType = DataGridTextBoxColumnControl.Type.Float
            colMab.MaxFloatLength = KindVahed.K_Float
        End If
        ' kind is 1 for Daryaft and 2 for every other mode, RecycleDP included.
        kind = IIf(mformName = frmName.Daryaft, 1, 2)

        '----------------- Mavered Mokhtalet ---------------------------------------

        Me.txtMabD.ReadOnly = Not Prn_Msg.rowStr("Mavared_Mokhtalet")
        ' The Mavared_Mokhtalet setting controls both ReadOnly and Enabled, so txtMabD is either
        ' fully usable or fully locked.
        Me.txtMabD.Enabled = Prn_Msg.rowStr("Mavared_Mokhtalet")

    End Sub
#End Region

#Region "Load"

    Private Sub cbnDaryaft_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor = Cursors.WaitCursor

        AccAK()

        SetForm()

        SetDataTable()

        ' P_No of -1 starts a new record; any other value is loaded with CopyPayment first.
        If P_No = -1 Then 'new payment
            NewSanad()
        Else
            CopyPayment(P_No)
            If inEdit Then
                EnableBtn(FormStatus.Edit)

                '------- markaz ---------------
                txtMarkaz.Text = sysLogin.MarkzName
                ' In edit mode the markaz fields take the logged-in user's name and code.
                txtMarkaz.Tag = sysLogin.MarkzCode
            Else
                EnableBtn(FormStatus.Show)
            End If

        End If

        grdNghdBnk.Tip = Tip

        ' Inside a factor the form keeps its designed size instead of maximizing.
        If Not inFactor Then WindowState = System.Windows.Forms.FormWindowState.Maximized

        Cursor = Cursors.Default
    End Sub

#End Region

#Region "Enable Button"

    Private Sub EnableBtn(ByVal frmStatus As FormStatus)

        ' The optional buttons are hidden first, so each state below shows only what it turns back
        ' on.
        btnSanad.Visible = False
        lblSpace.Visible = False

        btnNew.Visible = False
        lblSpace1.Visible = True

        btnGhest.Visible = False
        lblSpace2.Visible = False

        btnSMS.Visible = False

        Select Case frmStatus

            Case FormStatus.New, FormStatus.Edit

                btnRowDel.Visible = True
                btnRowNew.Visible = True
                btnDelete.Visible = False
                btnEdit.Visible = False
                btnSave.Visible = True

                btnPrintEnabled = False

            Case FormStatus.Show

                btnRowDel.Visible = False
                btnRowNew.Visible = False

                If mformName = frmName.RecycleDP Then
                    btnDelete.Visible = False
                    btnEdit.Visible = False

                    btnNew.Visible = False

                    btnPrintEnabled = False

                    btnSave.Visible = False
                    lblSpace1.Visible = False

                    btnNext.Enabled = False
                    btnPreview.Enabled = False

                    txtNo.Enabled = False

                Else

                    ' Inside a factor, Save stays visible even in show state.
                    If Not inFactor Then btnSave.Visible = False

                    btnPrintEnabled = True

                    ' The Sanad button appears only when no document number is shown in txtSanad.
                    If txtSanad.Text = "" Then
                        btnSanad.Visible = True
                        lblSpace.Visible = True
                    End If

                    If mformName = frmName.Daryaft Then
                        If txtGhest.Text = "" Then

                            ' Ghest takes Sanad's spot when Sanad is hidden, or sits 154 pixels
                            ' left of it. For example, with Sanad at Left 400, Ghest goes to 246.
                            If Not btnSanad.Visible Then
                                btnGhest.Left = btnSanad.Left
                                lblSpace2.Left = lblSpace.Left
                            Else
                                btnGhest.Left = btnSanad.Left - 154
                                lblSpace2.Left = lblSpace.Left - 154
                            End If
                            btnGhest.Visible = True
                            lblSpace2.Visible = True

                        End If
                    End If

                    If Not inFactor Then btnSMS.Visible = True

                    btnDelete.Visible = True
                    btnEdit.Visible = True
                    btnNew.Visible = True

                End If

        End Select


    End Sub

#End Region

#Region "Enable Form"

    Private Sub EnableForm(ByVal status As Boolean)

        ' txtNo works opposite to the other inputs, so a number can be typed only while editing is
        ' off.
        txtNo.Enabled = Not status

        txtDate.Enabled = status

        txtMoshtari.Enabled = status
        grdNghdBnk.ReadOnly = Not status
        txtSharh.Enabled = status

        ' When the setting is off, txtMabD keeps the state SetDataTable gave it.
        If Prn_Msg.rowStr("Mavared_Mokhtalet") Then Me.txtMabD.Enabled = status

        If status = False Then
            cmbKindC.Enabled = False
        Else
            ' While editing, cmbKindC is enabled only if it already shows a value.
            cmbKindC.Enabled = IIf(cmbKindC.Text = "", False, True)
        End If

    End Sub

#End Region

End Class
End Namespace
