' Configures the invoice form for the document kind held in Factor, running once as a single
' layout pass. It sets the title and the numeric code fKind first, then hides, relabels or resizes
' controls per kind, then applies the Boolean flags read through Prn_Msg.rowStr. Last it sets the
' menu items and status-bar counters. Several later steps read state set earlier, such as
' factorName and the visibility of the three item-info panels.
Imports Class_Library

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm


    Private Sub SetForm()
        ' Runs first, ahead of every Prn_Msg.rowStr read in the rest of this method.
        SetPrnMsg()
        ''''''''''''''''''''''''''''''''''' تنظیم عنوان فاکتور و نوع فاکتور 
        Select Case Factor
            Case FactorKinds.KharidKala
                CType(lblTitle, Control).Text = "فاکتور خریدکالا"
                fKind = 1
            Case FactorKinds.RasidEnteghali
                CType(lblTitle, Control).Text = "رسید دریافت کالای انتقالی"
                fKind = 2
            Case FactorKinds.TadilEzafe
                CType(lblTitle, Control).Text = "کالای تعدیل اضافه"
                fKind = 3
            Case FactorKinds.GhabzBargasht
                CType(lblTitle, Control).Text = "قبض برگشت کالا"
                fKind = 4
            Case FactorKinds.VorodTolid
                CType(lblTitle, Control).Text = "ورود کالای تولیدی"
                fKind = 5
            Case FactorKinds.MarjoForosh
                CType(lblTitle, Control).Text = "مرجوعی فروش"
                fKind = 6
            Case FactorKinds.RasidAnbar
                CType(lblTitle, Control).Text = "سند رسید انبار"
                fKind = 7
            Case FactorKinds.ForoshKala
                CType(lblTitle, Control).Text = "فاکتور فروش کالا"
                fKind = 10
            Case FactorKinds.TadilKasr
                CType(lblTitle, Control).Text = "تعدیل کسر"
                fKind = 12
            Case FactorKinds.HavaleMasraf
                CType(lblTitle, Control).Text = "مصرف کالا"
                fKind = 13
            Case FactorKinds.MarjoKharid
                CType(lblTitle, Control).Text = "مرجوعی خرید"
                fKind = 14
            Case FactorKinds.HavaleAnbar
                CType(lblTitle, Control).Text = "حواله انبار"
                fKind = 16
            Case FactorKinds.ForoshAmani
                CType(lblTitle, Control).Text = "فاکتور فروش امانی"
                fKind = 15
            Case FactorKinds.PishFactor
                CType(lblTitle, Control).Text = "پیش فاکتور فروش"
                fKind = 20
            Case FactorKinds.SefareshKharid
                CType(lblTitle, Control).Text = "سفارش خرید"
                fKind = 21
        End Select

        factorName = CType(lblTitle, Control).Text
        ''''''''''''''''''''''''''''''''''' تنظیم ستون های نمایشگر مشخصات 
        Select Case Factor
            ' Sales-side kinds share one layout. Any exception here only shows a warning and skips
            ' the rest of the Try, but SetColorForForosh still runs because it sits outside the
            ' Try.
            Case FactorKinds.ForoshKala, FactorKinds.HavaleAnbar, FactorKinds.PishFactor, FactorKinds.ForoshAmani, FactorKinds.MarjoForosh
                Try
                    ' When the AvailablePrice flag is false, the commission controls are hidden
                    ' and the header shrinks. The grid moves up and grows by 35 to fill the space
                    ' freed.
                    If Not Prn_Msg.rowStr("AvailablePrice") Then
                        Me.txtPorsant.Visible = False
                        Me.lblPorsant.Visible = False
                        Me.txtPorsantName.Visible = False
                        Me.grpTitle.Height = 134
                        Me.grdFactor.Top = 172
                        ' Height and Left changes in this method use += and -=, so they are
                        ' relative to the current layout. Running SetForm a second time would
                        ' shift them again.
                        Me.grdFactor.Height += (20 + 15)
                        Me.pnlAcc2.Height -= 20
                    End If
                    If Factor = FactorKinds.HavaleAnbar Then
                        Me.lblLastForosh.Text = "آخرین قیمت خرید:"
                    End If

                    If Factor = FactorKinds.PishFactor Then
                    End If
                Catch ex As Exception
                    Class_Library.MessageBox.ShowMessage("خطا در ایجاد پیش فاکتور فروش", Class_Library.MessageBox.MessageDlgType.Warning)
                End Try
                SetColorForForosh()
            ' SefareshKharid gets the same 134/172/+35 header shrink as the sales case, but
            ' unconditionally. The extras and deductions buttons and the percentage and tax
            ' controls are also switched off.
            Case FactorKinds.SefareshKharid
                Me.txtPorsant.Visible = False
                Me.lblPorsant.Visible = False
                Me.lblLastForosh.Text = "آخرین قیمت فروش:"
                Me.txtPorsantMab.Visible = False
                Me.lblPorsantMab.Visible = False
                Me.btnEzafat.Enabled = False
                Me.btnKosorat.Enabled = False
                Me.txtPorsantName.Visible = False
                Me.chkDarsad.Visible = False
                Me.lblDarsad.Visible = False
                Me.txtDarsad.Visible = False
                Me.chkMaliatAvarez.Visible = False
                Me.btnConvert.Text = "تبدیل به فاکتور پرفروش"
                Me.grpTitle.Height = 134
                Me.grdFactor.Top = 172
                Me.grdFactor.Height += (20 + 15)
                Me.pnlAcc2.Height -= 20
            ' Purchase-side kinds relabel the second account as a supplier, show the credit and
            ' balance fields, and get the purchase colour scheme.
            Case FactorKinds.KharidKala, FactorKinds.RasidAnbar, FactorKinds.MarjoKharid
                Me.lblAcc2.Text = "تامین کننده:"
                Me.lblLastForosh.Text = "آخرین قیمت فروش:"
                Me.txtEtebar.Visible = True
                Me.lblEtebar.Visible = True
                Me.txtMande.Visible = True
                Me.lblMande.Visible = True
                Me.txtPorsant.Visible = False
                Me.lblPorsant.Visible = False
                Me.txtPorsantMab.Visible = False
                Me.lblPorsantMab.Visible = False
                Me.txtPorsantName.Visible = False
                Me.grpTitle.Height = 134
                Me.grdFactor.Top = 172
                Me.grdFactor.Height += (20 + 15)
                Me.pnlAcc2.Height -= 20
                Me.txtPorsantName.Visible = False
                Me.btnConvert.Text = "تبدیل به فاکتور پرفروش"
                SetColorForKharid()

            ' Adjustment kinds hide the second-account panel entirely. The header therefore
            ' shrinks further, to 104, and the grid gains 65 instead of 35.
            Case FactorKinds.TadilEzafe, FactorKinds.TadilKasr
                'تعدیل
                Me.pnlAcc2.Visible = False
                Me.lblAcc2.Visible = False
                Me.lblLastForosh.Text = "آخرین قیمت خرید:"
                Me.grpTitle.Height = 104
                Me.grdFactor.Top = 142
                Me.grdFactor.Height += (40 + 25)
                Me.btnKosorat.Enabled = False
                Me.btnEzafat.Enabled = False
                Me.chkDarsad.Visible = False
                Me.lblDarsad.Visible = False
                Me.txtDarsad.Visible = False
                Me.chkMaliatAvarez.Visible = False
                Me.txtPorsant.Visible = False
                Me.lblPorsant.Visible = False
                Me.lblPorsantMab.Visible = False
                Me.txtPorsantMab.Visible = False
            ' Receipt-return, production-entry and consumption kinds drop the second account and
            ' all balance, cheque and commission fields. The header becomes 110 and the grid grows
            ' by 45.
            Case FactorKinds.GhabzBargasht, FactorKinds.VorodTolid, FactorKinds.HavaleMasraf
                Me.lblAcc2.Visible = False
                Me.txtAcc2.Visible = False
                Me.txtAccName2.Visible = False
                Me.grpTitle.Height = 110
                Me.pnlAcc2.Visible = False
                Me.grdFactor.Top = 149
                Me.grdFactor.Height += (25 + 20)
                Me.pnlAcc2.Height -= 20
                Me.lblLastForosh.Text = "آخرین قیمت خرید:"
                Me.txtEtebar.Visible = False
                Me.lblEtebar.Visible = False
                Me.txtMande.Visible = False
                Me.txtChekMande.Visible = False
                Me.lblchek.Visible = False
                Me.lblMande.Visible = False
                Me.txtPorsant.Visible = False
                Me.lblPorsant.Visible = False
                Me.lblPorsantMab.Visible = False
                Me.txtPorsantMab.Visible = False
                Me.txtPorsantName.Visible = False
                ' A negative Left pushes the panel partly past the container's left edge.
                Me.pnlAcc2.Left = -18
                Me.txtPorsantName.Visible = False
                Me.btnKosorat.Enabled = False
                Me.btnEzafat.Enabled = False
                Me.chkDarsad.Visible = False
                Me.lblDarsad.Visible = False
                Me.txtDarsad.Visible = False
                Me.chkMaliatAvarez.Visible = False
            ' For transfer receipts, the second-account label is relabelled and moved 50 pixels
            ' left. txtAcc2 is limited to two characters.
            Case FactorKinds.RasidEnteghali
                Me.lblAcc2.Text = "عمليات:"
                Me.lblLastForosh.Text = "آخرین قیمت خرید:"
                Me.lblAcc2.Left -= 50
                Me.txtEtebar.Visible = False
                Me.lblEtebar.Visible = False
                Me.txtMande.Visible = False
                Me.txtChekMande.Visible = False
                Me.lblchek.Visible = False
                Me.lblMande.Visible = False
                Me.txtPorsant.Visible = False
                Me.lblPorsant.Visible = False
                Me.lblPorsantMab.Visible = False
                Me.txtPorsantMab.Visible = False
                Me.txtPorsantName.Visible = False
                Me.pnlAcc2.Left = -33
                Me.txtAcc2.MaxLength = 2
                Me.txtPorsantName.Visible = False
                Me.grpTitle.Height = 134
                Me.grdFactor.Top = 172
                Me.grdFactor.Height += (20 + 15)
                Me.pnlAcc2.Height -= 20
                Me.btnKosorat.Enabled = False
                Me.btnEzafat.Enabled = False
                Me.chkDarsad.Visible = False
                Me.lblDarsad.Visible = False
                Me.txtDarsad.Visible = False
                Me.chkMaliatAvarez.Visible = False
        End Select
        ' These flags apply to every kind. If one read throws, the assignments after it in this
        ' block are skipped, so those controls keep their current visibility.
        Try
            Me.pnlMojodi.Visible = Prn_Msg.rowStr("AvailableMojodi")
            Me.pnlLastForosh.Visible = Prn_Msg.rowStr("AvailableLastForosh")
            Me.pnlLastKharid.Visible = Prn_Msg.rowStr("AvailableLastKharid")
            Me.pnl2.Visible = Prn_Msg.rowStr("AvailableInformation1")
            Me.pnl3.Visible = Prn_Msg.rowStr("AvailableInformation2")
            Me.pnlNaghd.Visible = Prn_Msg.rowStr("AvailablePaymentInformation")
            Me.lblDriver.Visible = Prn_Msg.rowStr("AvailableDriverName")
            Me.txtDriver.Visible = Prn_Msg.rowStr("AvailableDriverName")
            ' The txtMabD amount box is editable only when the EditCostByUser flag is true.
            Me.txtMabD.ReadOnly = Not Prn_Msg.rowStr("EditCostByUser")
        Catch ex As Exception
            Class_Library.MessageBox.ShowMessage("خطا در ایجاد پیش فاکتور فروش", Class_Library.MessageBox.MessageDlgType.Warning)
        End Try


        ' Must follow the flag block above. The item-info group is hidden only when all three of
        ' its panels ended up hidden.
        If Not pnlMojodi.Visible And Not pnlLastForosh.Visible And Not pnlLastKharid.Visible Then
            grpKalaInfo.Visible = False
        End If
        ' These six kinds never show btnSanad or its spacer label.
        If Factor = FactorKinds.PishFactor Or Factor = FactorKinds.SefareshKharid Or Factor = FactorKinds.RasidEnteghali Or _
            Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.VorodTolid Then
            Me.btnSanad.Visible = False
            Me.lblSpace.Visible = False
        End If
        ' SMS stays visible only for the ForoshKala, MarjoForosh, ForoshAmani and KharidKala
        ' kinds. Every other kind hides it.
        If Factor <> FactorKinds.ForoshKala And _
           Factor <> FactorKinds.MarjoForosh And _
           Factor <> FactorKinds.ForoshAmani And _
           Factor <> FactorKinds.KharidKala And _
           Factor <> FactorKinds.MarjoForosh Then
            Me.btnSMS.Visible = False
        End If
        ' Adds two fixed entries to the colTolAbzar column's combo list.
        Me.colTolAbzar.Add2ComboBox("کرایه-مشتری")
        Me.colTolAbzar.Add2ComboBox("حمل-شرکت")
        ' Restores the saved period choice from a settings section keyed by the kind's integer
        ' value, e.g. a kind with value 5 reads section MabDafter5. The default 0 selects the
        ' first entry, and the stored number must be a valid index into cmbModat.
        Me.cmbModat.SelectedIndex = CInt(GetSetting(ProgramRegEdit, "MabDafter" & CInt(Factor), "Modat", 0))

        ' Only the second print button is offered on this form.
        btnPrint2Visible = True
        btnPrintVisible = False
        ' The menu item is visible only while K_Vahed is below 3.
        frmMain.فاکتورارزیToolStripMenuItem.Visible = IIf(KindVahed.K_Vahed < 3, True, False)
        ' With AvailableForosh false, the menu caption is a fixed prefix followed by factorName.
        ' Otherwise it gets a fixed caption.
        If Not Prn_Msg.rowStr("AvailableForosh") Then
            frmMain.فاکتورفروشToolStripMenuItem.Text = "توليد - " & factorName
        Else
            frmMain.فاکتورفروشToolStripMenuItem.Text = "پیش فاکتور فروش"
        End If


        ' Unlike the block at 198, these reads are not inside a Try, so a failing read propagates
        ' to the caller.
        Me.tslTitleCnt.Visible = Prn_Msg.rowStr("AvailableTedad")
        Me.tslCount.Visible = Prn_Msg.rowStr("AvailableTedad")
        ' The second count pair needs both the AvailableTedad flag and K_Vahed equal to 2. VB's
        ' And evaluates both sides, so the flag is read even when K_Vahed differs.
        Me.tslTitleCnt2.Visible = Prn_Msg.rowStr("AvailableTedad") And (KindVahed.K_Vahed = 2)
        Me.tslCount2.Visible = Prn_Msg.rowStr("AvailableTedad") And (KindVahed.K_Vahed = 2)
        ' Weight totals in the status strip follow the AvailableVazn flag alone.
        Me.tslTitleVazn.Visible = Prn_Msg.rowStr("AvailableVazn")
        Me.tslVazn.Visible = Prn_Msg.rowStr("AvailableVazn")
    End Sub

End Class
End Namespace
