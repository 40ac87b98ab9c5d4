' Partial form class that loads a sanad into the grid, either as a new one, as lines produced by a
' query, or as an existing or recycle-bin sanad, and sets which buttons are shown. On load,
' SetDataTable builds the dtSanad columns, binds the grid and attaches the commands to DBYear.
' S_Sanad then picks the path: -1 goes to NewSanad, other negative values go to WriteITM, and
' positive values go to CopySanad followed by EnableBtn. dtSanad, dvSanad, S_Sanad, inEdit and
' lblStatus.Tag are shared between these methods. EnableBtn reads lblStatus.Tag, so it has to run
' after CopySanad has set that tag.
Namespace الماس
Partial Public Class accSanad
    Inherits clsForm

#Region " Declarations "

#End Region

#Region " MenuProperty "

#End Region

#Region " Windows Form Designer generated code "

    Public WithEvents txtDate As Component_Library.PopupComboBox

#End Region

#Region " Set DataTable and DataView And DataGrid "

    ''' <summary>
    ''' Runs once per form, since DataColumnCollection.Add throws on a column name that already
    ''' exists. The named columns are added before the fill so the grid style can map to them, and
    ''' the fill adds any other columns the query returns.
    ''' </summary>
    Private Sub SetDataTable()

        dtSanad.Columns.Add(Class_Library.XStr.Hesab)
        dtSanad.Columns.Add(Class_Library.XStr.HesabName)
        dtSanad.Columns.Add(Class_Library.XStr.Bed)
        dtSanad.Columns.Add(Class_Library.XStr.Bes)
        dtSanad.Columns.Add(Class_Library.XStr.BedOld)
        dtSanad.Columns.Add(Class_Library.XStr.BesOld)
        dtSanad.Columns.Add(Class_Library.XStr.Shrh)
        dtSanad.Columns.Add(Class_Library.XStr.Check)
        dtSanad.Columns.Add(Class_Library.XStr.BedAsli)
        dtSanad.Columns.Add(Class_Library.XStr.BesAsli)
        dtSanad.Columns.Add(Class_Library.XStr.BrgCode)
        dtSanad.Columns.Add(Class_Library.XStr.ArzHeader)
        dtSanad.Columns.Add(Class_Library.XStr.Arz)
        dtSanad.Columns.Add(Class_Library.XStr.NText)
        dtSanad.Columns.Add(Class_Library.XStr.NText1)
        dtSanad.Columns.Add(Class_Library.XStr.NText2)
        dtSanad.Columns.Add(Class_Library.XStr.NText3)
        dtSanad.Columns.Add(Class_Library.XStr.Num)
        dtSanad.Columns.Add(Class_Library.XStr.HesabTitle)
        dtSanad.Columns.Add(Class_Library.XStr.CodeFromAcc30)
        dtSanad.Columns.Add(Class_Library.XStr.CodeToAcc30)

        ' Added: the lines' other columns, which the handlers write into a new voucher's lines, come
        ' from the lines of no voucher (-1), before the grid is bound to them.
        sdaSelectITM.SelectCommand.Connection = DBYear
        sdaSelectITM.SelectCommand.Parameters(FN.N_SanadShomare).Value = -1
        sdaSelectITM.Fill(dtSanad)

        dvSanad.Table = dtSanad
        ' The view blocks adding and deleting rows through the grid, so line rows change only
        ' through code.
        dvSanad.AllowDelete = False
        dvSanad.AllowNew = False

        Me.grdSanad.DataSource = dvSanad
        ' The DataGrid applies a table style only when its MappingName equals the bound table's
        ' name, so this line keeps column styles such as colBed and colBes in effect.
        grdSanad.TableStyles(0).MappingName = dvSanad.Table.TableName

        ' All header and line commands share the DBYear connection used by the adapter above.
        cmdInsHdr.Connection = DBYear
        cmdEditHdr.Connection = DBYear
        cmdDelSanad.Connection = DBYear
        cmdDelITM.Connection = DBYear
        cmdInsITM.Connection = DBYear
        cmdSetEditSanad.Connection = DBYear

        colCode.MaxLength = 8

        ' cm is the CurrencyManager for dvSanad, which tracks the current grid row for other
        ' members of the class.
        cm = DirectCast(BindingContext(dvSanad), CurrencyManager)

        ' K_Float acts as a flag here (any nonzero value) and also as a digit count. For example,
        ' K_Float = 2 sets numeric masks that allow two fraction digits. When it is 0, both
        ' columns keep their default mask.
        If KindVahed.K_Float Then
            colBed.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Number
            colBes.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.Number
            colBed.MaxFloatLength = KindVahed.K_Float
            colBes.MaxFloatLength = KindVahed.K_Float
        End If
    End Sub

#End Region

#Region " Load Form and VEnable Button "

    ''' <summary>
    ''' The table is prepared before any path fills it. For example, S_Sanad = -3 leads to
    ''' WriteITM(-3), and S_Sanad = 5 leads to CopySanad(5).
    ''' </summary>
    Private Sub accSanad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor = Cursors.Arrow
        grdSanad.Tip = Tip
        SetDataTable()

        If S_Sanad = -1 Then
            NewSanad()
        ElseIf S_Sanad < 0 Then
            WriteITM(S_Sanad)
        Else
            CopySanad(S_Sanad)

            ' EnableBtn is called here only on the copy path. NewSanad calls EnableBtn itself, and
            ' WriteITM does not call it.
            If inEdit Then
                EnableBtn(FormStatus.Edit)
            Else
                EnableBtn(FormStatus.Show)
            End If
        End If

        Cursor = Cursors.Default
        WindowState = FormWindowState.Maximized

    End Sub

    ''' <summary>
    ''' The five header buttons are hidden first, so each status shows only what it needs. New and
    ''' Edit show the row and save buttons. Show splits three ways: the recycle bin, mYear = -1, and
    ''' any other mYear.
    ''' </summary>
    Private Sub EnableBtn(ByVal frmStatus As FormStatus)

        btnStatus.Visible = False
        lblSpace.Visible = False
        btnNew.Visible = False
        btnCopy.Visible = False
        btnMove.Visible = False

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
                btnSave.Visible = False

                If _IsRecycleBin Then
                    btnPrintEnabled = False
                    lblSpace1.Visible = False
                    btnNext.Enabled = False
                    btnPreview.Enabled = False
                    txtSanad.Enabled = False
                ElseIf mYear = -1 Then
                    btnDelete.Visible = True
                    btnEdit.Visible = True
                    btnPrintEnabled = True
                    btnCopy.Visible = True
                    btnMove.Visible = True
                    btnNew.Visible = True

                    ' CopySanad sets the tag to TrueStr only for the Qatayee status. The status
                    ' button and its spacer therefore appear for the other outcomes.
                    If lblStatus.Tag <> Class_Library.XStr.TrueStr Then
                        btnStatus.Visible = True
                        lblSpace.Visible = True

                    End If
                Else
                    btnNext.Enabled = False
                    btnPreview.Enabled = False
                    lblSpace1.Visible = False
                    btnPrintEnabled = False
                End If

        End Select

    End Sub

#End Region

#Region " Copy Sanad "

    ''' <summary>
    ''' Loads the lines of sanad ID, or of bin row R_No in the recycle bin, then sets totals, title
    ''' and header fields, and applies inEdit to the form.
    ''' </summary>
    Private Sub CopySanad(ByVal ID As Integer)

        Dim sumBed As Double = 0
        Dim sumBes As Double = 0

        dtSanad.Clear()

        If _IsRecycleBin Then sdaSelectITM.SelectCommand.CommandText &= " AND NSanad=@NSanad1"

        ' In the recycle bin, @NSanad carries the bin row number R_No instead of the voucher
        ' number.
        ' Mended: the designer's command declares the voucher number as FN.N_SanadShomare, not @NSanad.
        sdaSelectITM.SelectCommand.Parameters(FN.N_SanadShomare).Value = IIf(_IsRecycleBin, R_No, S_Sanad)

        sdaSelectITM.Fill(dtSanad)

        For Each drSanad As DataRow In dtSanad.Rows

            ' The sums are taken from the raw cell values before the next two lines overwrite the
            ' same cells with Float2Money text.
            sumBed += drSanad(Class_Library.XStr.BedAsli)
            sumBes += drSanad(Class_Library.XStr.BesAsli)

            drSanad(Class_Library.XStr.BedAsli) = Class_Library.Functions.Float2Money(CStr(drSanad(Class_Library.XStr.BedAsli)))
            drSanad(Class_Library.XStr.BesAsli) = Class_Library.Functions.Float2Money(CStr(drSanad(Class_Library.XStr.BesAsli)))

        Next

        ' The totals are rounded to K_Float digits before formatting, so with K_Float = 2 a sum of
        ' 10.456 shows as 10.46 before Float2Money.
        lblBed.Text = Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(System.Math.Round(sumBed, KindVahed.K_Float))))
        lblBes.Text = Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(System.Math.Round(sumBes, KindVahed.K_Float))))

        txtSanad.Text = S_Sanad
        txtSanad.Tag = txtSanad.Text

        ' The order sets the title's priority. For example, edtSanadEf True with inEdit False
        ' skips the second branch and shows EditSanadN.
        If _IsRecycleBin Then
            lblTitle.Text = Class_Library.XStr.Sanad & S_Sanad
        ElseIf edtSanadEf And inEdit Then
            lblTitle.Text = Class_Library.XStr.EditSanad & S_Sanad
        ElseIf edtSanadEf Then
            lblTitle.Text = Class_Library.XStr.EditSanadN & S_Sanad
        ElseIf inEdit Then
            lblTitle.Text = Class_Library.XStr.InEditSanad & S_Sanad
        Else
            lblTitle.Text = Class_Library.XStr.SanadNomaareEntekhab & S_Sanad
        End If

        Dim cmdSanad As New SqlClient.SqlCommand("SELECT NSanad, Date, Status FROM Sanad WHERE Nsanad=@NSanad", DBYear)

        ' In the recycle bin the header comes from RecSanad and is narrowed by Rec_No as well.
        ' @RecNo is still added for the Sanad query, where it is not referenced.
        If _IsRecycleBin Then cmdSanad.CommandText = "SELECT NSanad, Date, Status FROM RecSanad WHERE NSanad = @NSanad AND Rec_No=@RecNo"

        cmdSanad.Parameters.AddWithValue("@NSanad", S_Sanad)
        cmdSanad.Parameters.AddWithValue("@RecNo", R_No)

        Dim drRead As SqlClient.SqlDataReader = cmdSanad.ExecuteReader

        ' Read returns False when no row matches, and the read that follows throws. The empty
        ' Catch swallows that, so the number, date and status labels are cleared first and stay blank.
        lblNo.Text = ""
        txtDate.Text = ""
        lblStatus.Text = ""
        lblStatus.Tag = Nothing
        Try
            drRead.Read()

            lblNo.Text = CStr(drRead(0))
            txtDate.Text = CStr(drRead(1))

            If drRead(2) = 0 Then
                lblStatus.Text = Class_Library.XStr.Movaghat
                lblStatus.Tag = Class_Library.XStr.FalseStr
            Else
                lblStatus.Text = Class_Library.XStr.Qatayee
                lblStatus.Tag = Class_Library.XStr.TrueStr
            End If

        Catch
        Finally
            drRead.Close()
        End Try

        ' Called with Nothing for both arguments, so the handler cannot rely on sender or e.
        colCode_txtChange(Nothing, Nothing)
        EnableForm(inEdit)
    End Sub

#End Region

#Region " Write Empty Sanad "

    ''' <summary>
    ''' status selects the query: -2 reads SanadTakhfif rows, -3 an archived sanad, -4 every sanad
    ''' with status 0, and -5 rows with the listed fields all null. Rows are then numbered,
    ''' formatted and totalled.
    ''' </summary>
    Private Sub WriteITM(ByVal status As Integer)

        Dim sumBed As Double = 0
        Dim sumBes As Double = 0

        dtSanad.Clear()

        Dim i As Integer
        Dim sda As New SqlClient.SqlDataAdapter("", DBYear)
        Select Case status

            Case -2
                lblTitle.Text = Class_Library.XStr.SanadSodor

                With sda.SelectCommand
                    .CommandText = "SELECT * FROM SanadTakhfif WHERE CodeSodZiyan = @CodeSodZiyan AND shrh = @Shrh ORDER BY Id"
                    ' If(x, "") sends an empty string when the field is Nothing.
                    .Parameters.AddWithValue("@CodeSodZiyan", If(CodeSodZiyan, ""))
                    .Parameters.AddWithValue("@Shrh", If(Shrh, ""))

                End With

            Case -3
                lblTitle.Text = Class_Library.XStr.SanadArchive & mYear
                With sda.SelectCommand
                    .CommandText = "SELECT * FROM Sanad WHERE Nsanad = @NSanad AND Tip = @Tip"
                    ' The number is the text of mYear followed by that of mDaftar, so mYear 7 and
                    ' mDaftar 12 give "712".
                    .Parameters.AddWithValue("@NSanad", mYear.ToString & mDaftar.ToString)
                    .Parameters.AddWithValue("@Tip", If(mArz, ""))

                End With

                btnNext.Enabled = False
                btnPreview.Enabled = False


            Case -4
                lblTitle.Text = Class_Library.XStr.SanadNotMovaghat

                sda.SelectCommand.CommandText = "SELECT * FROM Sanad WHERE status = 0 ORDER BY Nsanad"

            Case -5
                lblTitle.Text = Class_Library.XStr.EmptySanad

                sda.SelectCommand.CommandText = "SELECT * FROM Sanad WHERE sanad is null and tip is null and ArzRate is null and tafziliCode is null and moeenCode30 is null and CodeArzi is null and shomare_check_Code is null ORDER BY RowNo"

        End Select

        ' CommandTimeout is in seconds, so 10000 allows the fill well over two hours.
        sda.SelectCommand.CommandTimeout = 10000
        sda.Fill(dtSanad)

        ' Hesab is overwritten with the 1-based row position, so the third row gets 3.
        For i = 1 To dtSanad.Rows.Count
            dtSanad.Rows(i - 1).Item(Class_Library.XStr.Hesab) = i
        Next

        For Each drSanad As DataRow In dtSanad.Rows

            ' Unlike CopySanad, each cell goes through SetMoneyNumeric and Float2Money first, and
            ' the sums that follow add the reformatted cells.
            drSanad(Class_Library.XStr.BedAsli) = Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(CDbl(drSanad(Class_Library.XStr.BedAsli)))))
            drSanad(Class_Library.XStr.BesAsli) = Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(CDbl(drSanad(Class_Library.XStr.BesAsli)))))

            sumBed += drSanad(Class_Library.XStr.BedAsli)
            sumBes += drSanad(Class_Library.XStr.BesAsli)

        Next

        lblBed.Text = Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(CDbl(sumBed))))
        lblBes.Text = Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(CDbl(sumBes))))
        lblStatus.Text = Class_Library.XStr.Movaghat

        ' The number source depends on status: -3 passes MinNSanad joined with mYear and mDaftar
        ' to Max, -5 uses MinForFirstSanad and falls back to Max on -1, and the rest use Max with
        ' DBYear.
        If status = -3 Then
            txtSanad.Text = Max(Class_Library.XStr.OK, Class_Library.XStr.NoExistSanad_Archive, _
                               Class_Library.XStr.MinNSanad & mYear & mDaftar)

        ElseIf status = -5 Then
            ' Substring(0, 10) keeps the first ten characters of today and throws if the text is
            ' shorter.
            txtDate.Text = sysInfo.today.Substring(0, 10)
            txtSanad.Text = MinForFirstSanad()
            If CDbl(txtSanad.Text) = -1 Then txtSanad.Text = Max(Class_Library.XStr.OK, Class_Library.XStr.NoExistSanad_Archive, DBYear)

        Else
            ' Only -2 takes its date from sysLogin.DateE.
            If status = -2 Then
                txtDate.Text = sysLogin.DateE
            Else
                txtDate.Text = sysInfo.today.Substring(0, 10)
            End If
            txtSanad.Text = Max(Class_Library.XStr.OK, Class_Library.XStr.NoExistSanad_Archive, DBYear)

        End If

        txtSanad.Tag = txtSanad.Text
        colCode_txtChange(Nothing, Nothing)

        ' Every WriteITM path opens the form editable, the archive case included.
        inEdit = True
        EnableForm(inEdit)

    End Sub

#End Region

#Region " New Sanad "

    ''' <summary>
    ''' Resets the form for a new sanad. S_Sanad = -1 and inEdit = True mark the new-entry state
    ''' that other members test.
    ''' </summary>
    Private Sub NewSanad()

        dtSanad.Clear()

        S_Sanad = -1
        inEdit = True

        lblTitle.Text = Class_Library.XStr.NewSanad
        lblStatus.Text = Class_Library.XStr.Movaghat
        lblStatus.Tag = Class_Library.XStr.FalseStr

        lblNo.Text = ""
        colShrh.txt = ""
        ' The totals start as FalseStr text rather than a formatted number.
        lblBed.Text = Class_Library.XStr.FalseStr
        lblBes.Text = Class_Library.XStr.FalseStr
        lblMandeAcc.Text = ""
        lblTitleKol.Text = ""
        lblTitleMon.Text = ""
        lblTitleTaf.Text = ""
        lblKindName.Text = ""
        lblArz.Text = ""
        lblCheck.Text = ""

        ' Max receives the user's ID, so the proposed number depends on sysLogin.UserID.
        txtSanad.Text = Max(Class_Library.XStr.OK, Class_Library.XStr.NoExistSanad_Archive, Class_Library.XStr.MaxNSanadUser, sysLogin.UserID, "", "")
        txtSanad.Tag = txtSanad.Text

        txtDate.Text = sysInfo.today.Substring(0, 10)

        EnableForm(True)
        EnableBtn(FormStatus.New)

        txtSanad.Enabled = True

        ' The new-row handler runs before focus moves to the number box, and it is called with
        ' Nothing for both arguments.
        btnRowNew_Click(Nothing, Nothing)
        txtSanad.Focus()
    End Sub

#End Region

End Class
End Namespace
