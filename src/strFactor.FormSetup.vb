' Builds and drives a form for one factor (document) of a given kind. On the first SizeChanged the
' form and its data tables are set up, and the grid is bound through dvFactor. The column
' positions and masks depend on KindVahed and the six commands are given the year connection. Load
' then starts a new document or copies an existing one and shows buttons and labels that depend on
' FactorKinds. EnableBtn and EnableForm switch the controls between new, edit and show states.
' Get_nameUser swaps the login name in the status strip for the user's full name.
Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

    ''' <summary>
    ''' Defines the columns of dtFactor and dtKA, binds grdFactor to dtFactor through dvFactor, and
    ''' sets nNum, nMab and nSum by K_Vahed. Those three are 4/5/6 for 1, 6/7/8 for 2 and 8/9/10 for
    ''' 3, shifting by two per step, and any other K_Vahed leaves them unchanged.
    ''' </summary>
    Private Sub SetDataTable()
        Me.dtFactor.Columns.Add("Code")
        Me.dtFactor.Columns.Add("Name", GetType(System.String))
        Me.dtFactor.Columns.Add("Num")
        Me.dtFactor.Columns.Add("Mab")
        Me.dtFactor.Columns.Add("Sum")
        Me.dtFactor.Columns.Add("F_Num")
        Me.dtFactor.Columns.Add("F_Type")
        Me.dtFactor.Columns.Add("Kala")
        Me.dtFactor.Columns.Add("F_Kind")
        Me.dtFactor.Columns.Add("G_kind")
        Me.dtFactor.Columns.Add("w_kala")
        Me.dtFactor.Columns.Add("w_Y_code")
        Me.dtFactor.Columns.Add("Y_name")
        Me.dtFactor.Columns.Add("P_code")
        Me.dtFactor.Columns.Add("P_name")
        Me.dtFactor.Columns.Add("PP_code")
        Me.dtFactor.Columns.Add("PP_name")
        Me.dtFactor.Columns.Add("baseName")
        Me.dtFactor.Columns.Add("s_code")
        Me.dtFactor.Columns.Add("Float")
        Me.dtFactor.Columns.Add("sara")
        Me.dtFactor.Columns.Add("price")
        Me.dtFactor.Columns.Add("NoSanad_Razd")
        Me.dtFactor.Columns.Add("NoSanad_bedGhabl")
        Me.dtFactor.Columns.Add("RowFloat_code")
        Me.dtFactor.Columns.Add("RowFloat_Name")
        Me.dtFactor.Columns.Add("serial")
        Me.dtFactor.Columns.Add("Valuation")
        Me.dtFactor.Columns.Add("NRow")
        Me.dtFactor.Columns.Add("NoSanad_Razd_TBLFactorName")
        ' Each Add("") gets a default name from DataColumnCollection (Column1, Column2 and so on),
        ' so these thirteen columns can only be reached by position.
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")
        Me.dtFactor.Columns.Add("")

        ' kala and num are typed Int32, so a value put in them must convert to an integer or the
        ' assignment throws, while the other columns, added without a type, hold strings.
        Me.dtKA.Columns.Add("kala", GetType(System.Int32))
        Me.dtKA.Columns.Add("num", GetType(System.Int32))
        Me.dtKA.Columns.Add("mab")
        Me.dtKA.Columns.Add("sara")
        Me.dtKA.Columns.Add("F_Kind")
        Me.dtKA.Columns.Add("F_Num")


        ' K_Vahed 1..3 becomes the zero-based style index 0..2, and the same index picks the table
        ' style, its mapping and the column sizing.
        Me.styleIndx = KindVahed.K_Vahed - 1
        Me.dvFactor.Table = Me.dtFactor
        ' With new and delete turned off on the view, rows can't be added or removed through the
        ' grid, only by code that changes dtFactor directly.
        Me.dvFactor.AllowDelete = False
        Me.dvFactor.AllowNew = False
        Me.grdFactor.DataSource = Me.dvFactor
        Me.grdFactor.TableStylesIndex = KindVahed.K_Vahed - 1
        Me.grdFactor.TableStyles(Me.styleIndx).MappingName = Me.dvFactor.Table.TableName
        Me.grdFactor.SetColumnSize = Me.styleIndx
        Me.grdFactor.Width -= 1

        ' All six commands share the one DBYear connection, so they all act on the same year's
        ' database.
        Me.cmdInsHdr.Connection = clsGeneralModule.DBYear
        Me.cmdSetEditFactor.Connection = clsGeneralModule.DBYear
        Me.cmdEditHdr.Connection = clsGeneralModule.DBYear
        Me.cmdDelFactor.Connection = clsGeneralModule.DBYear
        Me.cmdDelITM.Connection = clsGeneralModule.DBYear
        Me.cmdInsITM.Connection = clsGeneralModule.DBYear
        Select Case KindVahed.K_Vahed
            Case 1
                Me.nNum = 4
                Me.nMab = 5
                Me.nSum = 6
            Case 2
                Me.nNum = 6
                Me.nMab = 7
                Me.nSum = 8
                Me.colMab.Width -= 10
            Case 3
                Me.nNum = 8
                Me.nMab = 9
                Me.nSum = 10
                Me.colRecordNumber.Width -= 8
                Me.colName.Width -= 10
                Me.colNum.Width -= 20
                Me.colMab.Width -= 25
        End Select

        ' A nonzero K_Float switches Mab and Sum to decimal masks with K_Float fraction digits,
        ' and a zero keeps their default mask, while colNum always takes K_RGHM.
        If KindVahed.K_Float <> 0 Then
            Me.colMab.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberFloat
            Me.colSum.MaskType = Component_Library.DataGridTextBoxColumnControl.Type.NumberFloat
            Me.colMab.MaxFloatLength = KindVahed.K_Float
            Me.colSum.MaxFloatLength = KindVahed.K_Float
        End If
        Me.colNum.MaxFloatLength = KindVahed.K_RGHM
        Me.SetMaliatAvarez()

    End Sub

    ''' <summary>
    ''' Clears the shared clsCalendar.Dv_ok flag when the form goes away.
    ''' </summary>
    Private Sub strFactor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        clsCalendar.Dv_ok = False
    End Sub

    ''' <summary>
    ''' Keeps btnSMS 70 pixels above the form's bottom edge, with its own height also taken off.
    ''' Load applies the same formula.
    ''' </summary>
    Private Sub strFactor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.btnSMS.Top = Me.Height - Me.btnSMS.Height - 70

    End Sub

    ''' <summary>
    ''' frmLoad makes only the first SizeChanged build the form, with SetForm then SetDataTable, and
    ''' every later resize exits at once. The wait cursor set here is put back to Default near the
    ''' end of Load.
    ''' </summary>
    Private Sub strFactor_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If Me.frmLoad Then Exit Sub
        Me.frmLoad = True

        Cursor = Cursors.WaitCursor
        Me.SetForm()
        Me.SetDataTable()

    End Sub

    Private Sub strFactor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.grdFactor.Tip = Tip
        ' F_Factor = -1 starts a new document. Any other value is copied in by CopyFactor, and
        ' inEdit then picks Edit or Show buttons. In edit the center fields take the logged-in
        ' user's center.
        If Me.F_Factor = -1 Then

            Me.NewSanad()
        Else

            Me.CopyFactor(Me.F_Factor, True)

            If Me.inEdit Then

                Me.EnableBtn(FormStatus.Edit)
                Me.txtMarkaz.Text = sysLogin.MarkzName
                Me.txtMarkaz.Tag = sysLogin.MarkzCode
            Else
                Me.EnableBtn(FormStatus.Show)
            End If
        End If
        ' PCPos is hidden for these stock and order kinds and left as it is for the rest.
        Select Case Factor
            Case FactorKinds.VorodTolid, FactorKinds.SefareshKharid, FactorKinds.HavaleAnbar, FactorKinds.HavaleEnteghal, FactorKinds.HavaleMasraf, FactorKinds.RasidAnbar, FactorKinds.RasidEnteghali, FactorKinds.TadilEzafe, FactorKinds.TadilKasr
                Me.PCPos.Visible = False
        End Select
        ' The caption in btnHavaleName depends on the kind. KharidKala and other kinds join a
        ' prefix to factorName, while ForoshKala gets a fixed text.
        If Factor = FactorKinds.KharidKala Then
            btnHavaleName = "تائید " & factorName

        ElseIf Factor = FactorKinds.ForoshKala Then

            btnHavaleName = "صدور فاکتور خرید"
        Else
            btnHavaleName = "صدور " & factorName
        End If
        Me.WindowState = FormWindowState.Maximized
        Me.Cursor = Cursors.Default

        ' Each last-date field is shown only when its matching last-price field is visible.
        If txtLastKharid.Visible Then

            Me.txtLastdateKharid.Visible = True
            Me.lblLastdateKharid.Visible = True

        End If

        If txtLastForosh.Visible Then

            Me.txtLastdateForosh.Visible = True
            Me.lblLastdateforosh.Visible = True
        End If
        ' When the last-sale field is visible, the listed stock kinds hide its date and percent
        ' controls. Purchase-side kinds get one caption for the date label and every other kind
        ' gets the sale caption.
        If txtLastForosh.Visible Then

            Select Case Factor
                Case FactorKinds.HavaleMasraf, FactorKinds.GhabzBargasht, FactorKinds.RasidEnteghali, FactorKinds.VorodTolid, FactorKinds.HavaleAnbar, FactorKinds.TadilEzafe, FactorKinds.TadilKasr


                    lblLastdateforosh.Visible = False
                    txtLastdateForosh.Visible = False
                    Label18.Visible = False
                    txtLastdarsad.Visible = False
                Case FactorKinds.KharidKala, FactorKinds.MarjoKharid, FactorKinds.RasidAnbar, FactorKinds.SefareshKharid
                    Me.lblLastdateforosh.Text = "آخرین تاریخ خرید"
                Case Else
                    lblLastdateforosh.Text = "آخرین تاریخ فروش"
            End Select
        End If

        Me.btnSMS.Top = Me.Height - Me.btnSMS.Height - 70
    End Sub

    ''' <summary>
    ''' Returns a one-row, one-column table holding the bytes of a logo image. steelseries.jpg is
    ''' preferred over Fentedor.jpg. If neither file exists, FileMode.Open throws
    ''' FileNotFoundException.
    ''' </summary>
    Public Function FentedorArm() As DataTable

        Dim dt As New DataTable()

        'create columns for datatable

        dt.Columns.Add("FentedorArm", Type.GetType("System.Byte[]"))
        'and a blank row to populate with data

        Dim dr As DataRow = dt.NewRow()
        Dim fs As System.IO.FileStream
        If System.IO.File.Exists(Application.StartupPath & "\steelseries.jpg") Then

            fs = New System.IO.FileStream(Application.StartupPath & "\steelseries.jpg", IO.FileMode.Open, IO.FileAccess.Read)

        Else
            fs = New System.IO.FileStream(Application.StartupPath & "\Fentedor.jpg", IO.FileMode.Open, IO.FileAccess.Read)
        End If
        Dim br As New System.IO.BinaryReader(fs)
        ' The array made here is replaced by the one ReadBytes returns. Convert.ToInt32 throws
        ' OverflowException for a file longer than Int32.MaxValue bytes.
        Dim bytes(fs.Length) As Byte
        bytes = br.ReadBytes(Convert.ToInt32(fs.Length))

        ' The byte array goes into the table's single Byte[] column.
        dr(0) = bytes

        'add the blank row to the datatable
        dt.Rows.Add(dr)

        br.Close()
        fs.Close()
        Return dt
    End Function

    ''' <summary>
    ''' Hides btnSanad, lblSpace, btnSMS and btnNew first, so each branch below only shows what
    ''' applies to it. The kind check at the end can hide btnSanad again in every state.
    ''' </summary>
    Private Sub EnableBtn(ByVal frmStatus As FormStatus)
        Me.btnSanad.Visible = False
        Me.lblSpace.Visible = False
        Me.btnSMS.Visible = False
        Me.btnNew.Visible = False
        Select Case frmStatus
            Case FormStatus.New, FormStatus.Edit
                ' In Edit the commission amount follows txtPorsant's visibility. In New it is
                ' always hidden.
                If frmStatus = FormStatus.Edit Then
                    Me.txtPorsantMab.Visible = Me.txtPorsant.Visible
                    Me.lblPorsantMab.Visible = Me.txtPorsant.Visible
                Else
                    Me.txtPorsantMab.Visible = False
                    Me.lblPorsantMab.Visible = False
                End If


                Me.btnRowDel.Visible = True
                Me.btnRowNew.Visible = True
                Me.btnDelete.Visible = False
                Me.btnEdit.Visible = False
                Me.btnSave.Visible = True
                Me.btnPrintEnabled = False
                Me.btnPrint2Enabled = False
                Me.txtDP.Enabled = False
                Me.btnSood.Visible = False
                Me.chkDarsad.Enabled = True
                Me.chkMaliatAvarez.Enabled = True
                Me.btnConvert.Visible = False

            Case FormStatus.Show


                Me.txtPorsantMab.Visible = Me.txtPorsant.Visible
                Me.lblPorsantMab.Visible = Me.txtPorsant.Visible
                Me.btnRowDel.Visible = False
                Me.btnRowNew.Visible = False
                Me.btnSave.Visible = False
                ' btnSood is shown only for ForoshKala when the user is a MasterManager.
                Me.btnSood.Visible = IIf(Factor = FactorKinds.ForoshKala And sysLogin.UserKind = UserKind.MasterManager, True, False)
                ' A document opened from the recycle bin gets no edit, delete, new, print or
                ' navigation controls.
                If _IsRecycleBin Then
                    Me.btnDelete.Visible = False
                    Me.btnEdit.Visible = False
                    Me.btnNew.Visible = False
                    Me.btnPrint2Enabled = False
                    Me.btnPrintEnabled = False
                    Me.Label15.Visible = False
                    Me.txtDP.Enabled = False
                    Me.btnNext.Enabled = False
                    Me.btnPreview.Enabled = False
                    Me.txtNo.Enabled = False

                Else
                    Me.btnDelete.Visible = True
                    Me.btnEdit.Visible = True
                    Me.btnNew.Visible = True
                    ' The document button appears only while txtSanad is empty and the kind is
                    ' neither PishFactor nor SefareshKharid.
                    If txtSanad.Text = "" And Not (Factor = FactorKinds.PishFactor Or Factor = FactorKinds.SefareshKharid) Then
                        Me.btnSanad.Visible = True
                        Me.lblSpace.Visible = True

                    End If
                    If Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.MarjoForosh Or Factor = FactorKinds.ForoshAmani Or Factor = FactorKinds.KharidKala Or Factor = FactorKinds.MarjoForosh Then
                        Me.btnSMS.Visible = True
                        ' When btnSood is hidden, btnSMS moves into its left position.
                        If Not Me.btnSood.Visible Then Me.btnSMS.Left = Me.btnSood.Left
                    End If
                    ' The convert caption is reset here on each call. For SefareshKharid it is
                    ' then changed below when that kind qualifies for conversion.
                    Me.btnConvert.Text = "بازگرداندن پیشفاکتور"
                    If Factor = FactorKinds.VorodTolid Then
                        Me.btnConvert.Visible = True
                    Else
                        Me.btnConvert.Visible = False
                    End If
                    Me.txtDP.Enabled = True
                    Me.btnPrintEnabled = True
                    Me.btnPrint2Enabled = True
                    ' With no document number, these four kinds show the convert button. Combined
                    ' with the VorodTolid case above, it is visible for five kinds.
                    If txtSanad.Text = "" And (Factor = FactorKinds.PishFactor Or Factor = FactorKinds.HavaleAnbar Or Factor = FactorKinds.RasidAnbar Or Factor = FactorKinds.SefareshKharid) Then
                        Me.btnConvert.Visible = True
                        If Factor = FactorKinds.SefareshKharid Then Me.btnConvert.Text = "تکمیل سفارش خرید"
                    End If

                End If
                Me.chkDarsad.Enabled = False
                Me.chkMaliatAvarez.Enabled = False
        End Select
        If Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.HavaleEnteghal Or Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.TadilEzafe Or Factor = FactorKinds.RasidEnteghali Or Factor = FactorKinds.TadilKasr Or Factor = FactorKinds.VorodTolid Then

            Me.btnSanad.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' status True opens the header fields and the grid for editing and locks txtNo, and False does
    ''' the reverse.
    ''' </summary>
    Private Sub EnableForm(ByVal status As Boolean)
        Me.txtNo.Enabled = Not status
        Me.txtDate.Enabled = status
        Me.txtSerial.Enabled = status
        Me.txtAcc1.Enabled = status
        Me.txtAcc2.Enabled = status
        Me.txtPorsant.Enabled = status
        Me.txtDriver.Enabled = status
        Me.grdFactor.ReadOnly = Not status
        Me.txtShrh.Enabled = status
        ' SetPrnMsg refreshes Prn_Msg before it is read. txtMabD is only switched when the
        ' Mab_Factor setting is true, otherwise it keeps its current state.
        clsGeneralModule.SetPrnMsg()
        If CBool(Prn_Msg.rowStr("Mab_Factor")) Then
            Me.txtMabD.Enabled = status
        End If
        Me.txtDarsad.Enabled = status
        Me.txtDateModat.Enabled = status
        Me.chkNaghd.Enabled = status
        Me.cmbModat.Enabled = status
        Select Case Factor

            ' The listed kinds leave btnEzafat and btnKosorat untouched.
            Case FactorKinds.VorodTolid, FactorKinds.RasidEnteghali, FactorKinds.HavaleMasraf, FactorKinds.TadilEzafe, FactorKinds.GhabzBargasht, FactorKinds.TadilKasr, FactorKinds.SefareshKharid
            Case Else
                Me.btnEzafat.Enabled = status
                ' btnKosorat is enabled only when status is True and, if chkDarsad is visible,
                ' chkDarsad is unchecked.
                Me.btnKosorat.Enabled = status And IIf(Me.chkDarsad.Visible, Not Me.chkDarsad.Checked, True)
        End Select
    End Sub
    ''' <summary>
    ''' Shows the row count of dtFactor, then looks up the login name from ToolStripUser in
    ''' dbo.sysUser on DBBase and writes the full name back. If no row is found, reading r(0)
    ''' throws, the inner Catch swallows it and the text stays unchanged. The reader is closed in
    ''' Finally.
    ''' </summary>
    Private Function Get_nameUser() As String
        Dim r As SqlClient.SqlDataReader = Nothing
        Me.ToolStripNumberRadif.Text = Me.dtFactor.Rows.Count

        Try
            Dim cmd As New SqlClient.SqlCommand("Select user_full_name from dbo.sysUser Where UserName=@UserName", clsGeneralModule.DBBase)
            cmd.Parameters.AddWithValue("@UserName", Me.ToolStripUser.Text)
            r = cmd.ExecuteReader
            Dim strName As String = ""
            Try
                r.Read()

                Me.ToolStripUser.Text = r(0)

            Catch ex As Exception

            Finally
                r.Close()
            End Try
        Catch ex As Exception
            If r IsNot Nothing Then r.Close()
        End Try

    End Function

End Class
End Namespace
