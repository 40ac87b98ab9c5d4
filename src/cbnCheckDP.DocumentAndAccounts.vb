Imports Class_Library
Imports System.Data.SqlClient
Namespace الماس
Partial Public Class cbnCheckDP
    Inherits clsForm

    ''' <summary>
    ''' Each popup is created in a DropDown handler and disposed in its own Closed handler;
    ''' WithEvents is what lets those Closed handlers fire.
    ''' </summary>
    Private WithEvents PopupCode1, PopupCode2 As Class_Library.dlgAccMenuAcc

    ''' <summary>
    ''' Starts by hiding btnSanad, lblSpace and btnNew so each status then shows only what it needs:
    ''' Edit and New show only Save, recycle forms in Show hide everything and lock navigation and
    ''' the number box, and other forms in Show offer Delete, Edit, New and printing.
    ''' </summary>
    Private Sub EnableBtn(ByVal frmStatus As FormStatus)
        Me.btnSanad.Visible = False
        Me.lblSpace.Visible = False

        Me.btnNew.Visible = False

        Select Case frmStatus
            Case FormStatus.Edit, FormStatus.New
                Me.btnDelete.Visible = False
                Me.btnEdit.Visible = False
                Me.btnSave.Visible = True

                Me.btnPrintEnabled = False
                Me.btnPrint3Enabled = False

                Me.lblSpace1.Visible = False
            Case FormStatus.Show
                If mformName = frmName.RecycleD Or mformName = frmName.RecycleP Then
                    Me.btnDelete.Visible = False
                    Me.btnEdit.Visible = False
                    Me.btnSave.Visible = False

                    Me.btnPrintEnabled = False
                    Me.btnPrint3Enabled = False

                    Me.btnNew.Visible = False
                    Me.btnSanad.Visible = False
                    Me.lblSpace1.Visible = False
                    Me.lblSpace.Visible = False

                    Me.btnNext.Enabled = False
                    Me.btnPreview.Enabled = False

                    Me.txtNo.Enabled = False
                Else
                    Me.btnDelete.Visible = True
                    Me.btnEdit.Visible = True
                    Me.btnSave.Visible = False

                    Me.btnPrintEnabled = True
                    Me.btnPrint3Enabled = True

                    Me.btnNew.Visible = True
                    Me.lblSpace1.Visible = True
                    ' btnSanad returns only while no voucher number is recorded for this document,
                    ' because it was hidden at the top of the method.
                    If Me.txtSanad.Text = "" Then
                        Me.btnSanad.Visible = True
                        Me.lblSpace.Visible = True
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' True means editing: header fields and both grids open while txtNo locks. False reverses this
    ''' so the user can type a number to load another document.
    ''' </summary>
    Private Sub EnableForm(ByVal status As Boolean)
        Me.txtNo.Enabled = Not status
        Me.txtDate.Enabled = status
        Me.txtAcc1.Enabled = status
        Me.txtAcc2.Enabled = status
        Me.cmbKindC.Enabled = status
        Me.grd1.ReadOnly = Not status
        Me.grd2.ReadOnly = Not status
    End Sub

    ''' <summary>
    ''' Reads the document header into the form, then refills dt2 with its saved rows. The record
    ''' number comes from R_No unless R_No is -1, in which case P_No is used, and kind is joined
    ''' into the query text.
    ''' </summary>
    Private Sub CopyPayment(ByVal no As Integer)
        Dim mySQLcmd As New SqlClient.SqlCommand(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(96562) & IIf(R_No = -1, P_No, R_No) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(96752) & kind, clsGeneralModule.DBYear)
        ' Recycle forms replace the whole command text with one built from R_No alone.
        If mformName = frmName.RecycleD Or mformName = frmName.RecycleP Then
            mySQLcmd.CommandText = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(96786) & R_No
        End If
        Dim mySQLreader As SqlClient.SqlDataReader = mySQLcmd.ExecuteReader

        Try
            ' With no row, a message is shown and the method returns before any field or grid
            ' changes, so the form keeps what it showed before.
            If Not mySQLreader.Read Then
                Class_Library.MessageBox.ShowMessage(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(96976), Class_Library.MessageBox.MessageDlgType.Information)
                mySQLreader.Close()
                Exit Sub 'سند يافت نشد
            End If

            Me.txtNo.Text = mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97020))
            ' Tag keeps the loaded number so txtNo_Leave can tell when the user has typed a
            ' different one.
            Me.txtNo.Tag = Me.txtNo.Text
            Me.txtMarkaz.Text = mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(22856)).ToString
            Me.txtMarkaz.Tag = mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(22872)).ToString

            ' A null value shows as an empty string, which EnableBtn then reads as having no
            ' voucher yet.
            Me.txtSanad.Text = IIf(mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97034)) Is System.DBNull.Value, "", mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97034)))
            Me.txtDate.Text = mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97054))
            Me.txtAcc1.Text = mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97072))
            Me.txtAcc2.Text = mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97090))

            ' The reader is closed here so the account lookups below can open their own readers on
            ' the same DBYear connection.
            mySQLreader.Close()

            ' Clearing the name Tags makes both Leave handlers see a code that differs from Tag,
            ' so they look the names up again. txtAcc1_Leave also refills dt1 through
            ' txtAccName1_TextChanged.
            Me.txtAccName1.Tag = ""
            Me.txtAccName2.Tag = ""

            txtAcc1_Leave(Nothing, Nothing)
            txtAcc2_Leave(Nothing, Nothing)

            ' The two live forms choose the title prefix by inEdit. The recycle forms use a single
            ' fixed prefix each.
            If mformName = frmName.Daryafti Then
                Me.lblTitle.Text = IIf(Me.inEdit, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97108), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97126)) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97142) & Me.txtNo.Text
            ElseIf mformName = frmName.Pardakhti Then
                Me.lblTitle.Text = IIf(Me.inEdit, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97108), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97126)) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97226) & Me.txtNo.Text
            ElseIf mformName = frmName.RecycleD Then
                Me.lblTitle.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97308) & Me.txtNo.Text
            ElseIf mformName = frmName.RecycleP Then
                Me.lblTitle.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97420) & Me.txtNo.Text
            End If

            ' The query for dt2 carries 1 for Daryafti and 6 otherwise, together with P_No and
            ' kind. Recycle forms rebuild it with 1 for RecycleD or 6 for RecycleP and with R_No.
            Dim da As New SqlClient.SqlDataAdapter(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97530) & IIf(mformName = frmName.Daryafti, 1, 6) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97878) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(98124) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(98472) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(98690) & P_No & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(98722) & Me.kind & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(98756), clsGeneralModule.DBYear)
            If mformName = frmName.RecycleD Or mformName = frmName.RecycleP Then
                da.SelectCommand.CommandText = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97530) & IIf(mformName = frmName.RecycleD, 1, 6) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97878) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(98794) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99112) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99342) & R_No & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(98756)
            End If

            ' Clearing first keeps Fill from appending to rows left from a previous document.
            Me.dt2.Clear()
            da.Fill(dt2)

            ' txtRadif holds the row count of dt2; grd1_DoubleClick adds one for each row it
            ' moves.
            Me.txtRadif.Text = Me.dt2.Rows.Count
        Catch ex As Exception
            ' On success the reader is already closed at this point, and closing it again does
            ' nothing.
            mySQLreader.Close()
        End Try

        ' This runs even when the load stopped partway through the Try.
        Me.EnableForm(Me.inEdit)

        Me.CalcSumCheck()
    End Sub

    ''' <summary>
    ''' P_No = -1 marks the document as unsaved, which the Load, Leave and Closing handlers all
    ''' test.
    ''' </summary>
    Private Sub NewSanad()
        Me.dt1.Clear()
        Me.dt2.Clear()
        Me.P_No = -1
        Me.inEdit = True

        If mformName = frmName.Daryafti Then
            Me.lblTitle.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99372)
        Else
            Me.lblTitle.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99446)
        End If

        Me.txtMarkaz.Text = clsGeneralModule.sysLogin.MarkzName
        Me.txtMarkaz.Tag = clsGeneralModule.sysLogin.MarkzCode

        ' The new number comes from clsGeneralModule.Max with the user ID and kind. Tag keeps it
        ' because txtNo_Leave and the Closing handler pass txtNo.Tag to ExitFromReserv.
        Me.txtNo.Text = clsGeneralModule.Max(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(97020), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99518), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99538) & Functions.SetCode(Me.kind, 2), clsGeneralModule.sysLogin.UserID, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99546), Me.kind)
        Me.txtNo.Tag = Me.txtNo.Text
        ' Keeps the first 10 characters of today's value.
        Me.txtDate.Text = clsGeneralModule.sysInfo.today.Substring(0, 10)

        Me.txtSanad.Text = ""
        Me.txtAcc1.Text = ""
        Me.txtAccName1.Text = ""
        Me.txtAcc2.Text = ""
        Me.txtAccName2.Text = ""

        Me.txtRadif.Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2548)
        ' With no cheque type selected, grd1_DoubleClick on the Daryafti form refuses to move rows
        ' until one is chosen.
        Me.cmbKindC.SelectedIndex = -1

        Me.EnableForm(True)
        Me.EnableBtn(FormStatus.New)

        ' EnableForm(True) has just disabled txtNo, so it is enabled again to let the user type an
        ' existing number instead of the new one.
        Me.txtNo.Enabled = True
        Me.txtNo.Focus()
    End Sub

    ''' <summary>
    ''' A fresh popup is built on every drop-down, with an argument that depends on the form,
    ''' Daryafti or any other.
    ''' </summary>
    Private Sub txtAcc1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc1.DropDown
        If mformName = frmName.Daryafti Then
            PopupCode1 = New Class_Library.dlgAccMenuAcc(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99564), Me.txtAcc1)
        Else
            PopupCode1 = New Class_Library.dlgAccMenuAcc(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(79958), Me.txtAcc1)
        End If
    End Sub

    Private Sub txtAcc2_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc2.DropDown
        If mformName = frmName.Daryafti Then
            PopupCode2 = New Class_Library.dlgAccMenuAcc(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99588), Me.txtAcc2)
        Else
            PopupCode2 = New Class_Library.dlgAccMenuAcc(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(60860), Me.txtAcc2)
        End If
    End Sub

    ''' <summary>
    ''' An empty returnTitle means nothing was chosen and the fields stay as they are. Setting Tag
    ''' to the chosen code keeps txtAcc1_Leave from querying again, and dt1 is refilled at once.
    ''' </summary>
    Private Sub PopopCode1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupCode1.Closed
        If PopupCode1.returnTitle <> "" Then
            Me.txtAcc1.Text = PopupCode1.returnCode
            Me.txtAccName1.Tag = Me.txtAcc1.Text
            Me.txtAccName1.Text = PopupCode1.returnTitle

            Me.txtAccName1_TextChanged()
        End If
        PopupCode1.Dispose()
    End Sub

    Private Sub PopopCode2_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupCode2.Closed
        If PopupCode2.returnTitle <> "" Then
            Me.txtAcc2.Text = PopupCode2.returnCode
            Me.txtAccName2.Tag = Me.txtAcc2.Text
            Me.txtAccName2.Text = PopupCode2.returnTitle
        End If
        PopupCode2.Dispose()
    End Sub

    ''' <summary>
    ''' The lookup runs only when Tag, the code last resolved, differs from the text. With Tag
    ''' "1101" and the user typing "1102", the query runs; leaving again with "1102" runs nothing.
    ''' </summary>
    Private Sub txtAcc1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc1.Leave
        If Me.txtAcc1.Text = "" Then
            Me.txtAccName1.Text = ""
            Me.txtAccName1.Tag = ""

            Me.dt1.Clear()

            Me.dt2.Clear()
            Return
        End If
        If Me.txtAccName1.Tag <> Me.txtAcc1.Text Then
            ' Daryafti and RecycleD use one account value in the query and the other forms
            ' another.
            Dim mySQLcmd As New SqlClient.SqlCommand(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99620) & Me.txtAcc1.Text & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99736) & IIf(mformName = frmName.Daryafti Or mformName = frmName.RecycleD, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99564), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(79958)) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99776), clsGeneralModule.DBYear)
            Dim mySQLreader As SqlClient.SqlDataReader = mySQLcmd.ExecuteReader
            Try
                Me.txtAccName1.Text = ""
                Me.dt1.Clear()
                Me.dt2.Clear()

                ' If Read finds no row, Item throws and the Catch closes the reader. The name
                ' stays empty and Tag keeps the old code, so the next Leave tries again.
                mySQLreader.Read()
                Me.txtAccName1.Text = Trim(mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4928)))
                Me.txtAccName1.Tag = Me.txtAcc1.Text

                mySQLreader.Close()

                Me.txtAccName1_TextChanged()
            Catch ex As Exception
                mySQLreader.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike txtAcc1_Leave, an empty code here clears only the name and leaves both tables
    ''' untouched.
    ''' </summary>
    Private Sub txtAcc2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc2.Leave
        If Me.txtAcc2.Text = "" Then
            Me.txtAccName2.Text = ""
            Me.txtAccName2.Tag = ""
            Return
        End If
        If Me.txtAccName2.Tag <> Me.txtAcc2.Text Then
            Dim mySQLcmd As New SqlClient.SqlCommand(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99620) & Me.txtAcc2.Text & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99736) & IIf(mformName = frmName.Daryafti Or mformName = frmName.RecycleD, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99564), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(60860)) & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99776), clsGeneralModule.DBYear)
            Dim mySQLreader As SqlClient.SqlDataReader = mySQLcmd.ExecuteReader
            Try
                Me.txtAccName2.Text = ""

                mySQLreader.Read()
                Me.txtAccName2.Text = Trim(mySQLreader.Item(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4928)))
                Me.txtAccName2.Tag = Me.txtAcc2.Text

                ' grd2's caption is built from the account name just found.
                Me.grd2.CaptionText = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99784) & Me.txtAccName2.Text & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99818)
            Catch ex As Exception
            Finally
                mySQLreader.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Called directly rather than by an event. It fills dt1 for the account in txtAcc1 with a
    ''' query that differs between Daryafti and the other forms. Any error is swallowed, leaving dt1
    ''' empty.
    ''' </summary>
    Private Sub txtAccName1_TextChanged()
        If Me.txtAccName1.Text = "" Then
            Me.dt1.Clear()
            Me.dt2.Clear()
            Return
        End If
        Dim mySQLda As New SqlClient.SqlDataAdapter("", clsGeneralModule.DBYear)
        Try
            Me.dt1.Clear()
            Me.dt2.Clear()
            If mformName = frmName.Daryafti Then
                mySQLda.SelectCommand.CommandText = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99832) & Me.txtAcc1.Text & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(100578)
            Else
                mySQLda.SelectCommand.CommandText = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(100860) & Me.txtAcc1.Text & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(101478)
            End If
            mySQLda.Fill(dt1)
            Me.grd1.CaptionText = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(99784) & Me.txtAccName1.Text & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(101742)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves the current grd1 row into dt2. It does nothing when the grids are read-only or dt1 is
    ''' empty, and the Daryafti form also needs a cheque type first.
    ''' </summary>
    Private Sub grd1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd1.DoubleClick
        If Me.grd1.ReadOnly Or Me.dt1.Rows.Count = 0 Then Return
        If Me.mformName = frmName.Daryafti And Me.cmbKindC.SelectedIndex = -1 Then
            Class_Library.MessageBox.ShowMessage(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(101756), Class_Library.MessageBox.MessageDlgType.Information) 'نوع چک را مشخص کنید
            Return
        End If

        Dim i, j As Integer
        Dim dr1 As DataRow = Me.dt2.NewRow
        ' The row is found by the value in column 1 of the current grid row, not by index, because
        ' dv1 may be sorted differently from dt1.
        i = Me.grd1.CurrentCell.RowNumber

        Dim drr1() As DataRow = Me.dv1.Table.Select(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(101832) & Me.grd1.Item(i, 1).ToString & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3414))
        For j = 0 To Me.dt1.Columns.Count - 1
            ' Copies each dt1 column by position, so dt2 must begin with the same columns in the
            ' same order.
            dr1(j) = drr1(0)(j)
        Next
        ' Daryafti takes the cheque type from cmbKindC's Tag and text. The other forms use the
        ' fixed code 7 and a fixed label.
        dr1(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(96426)) = IIf(Me.mformName = frmName.Daryafti, Me.cmbKindC.Tag, 7)
        dr1(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(73470)) = IIf(Me.mformName = frmName.Daryafti, Me.cmbKindC.Text, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(101864))
        dr1(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(96506)) = 1

        Me.dt2.Rows.Add(dr1)

        ' The text is converted to a number and back, so "3" becomes "4".
        Me.txtRadif.Text += 1
        ' Delete followed by AcceptChanges removes the row from dt1 for good, so the same cheque
        ' cannot be moved twice. Only the first match is removed.
        drr1(0).Delete()
        Me.dt1.AcceptChanges()

        ' Runs again after each move, once dt2 holds the new row.
        Me.CalcSumCheck()
    End Sub

End Class
End Namespace
