' Shows a searchable goods list in a drop-down popup under the control that opened it. The list
' comes from the year database by a query chosen from the BankName kind. Load builds that query
' and fills the dataset with the goods (table 0) and the goods groups (table 1). It then binds the
' grid through a DataView and a CurrencyManager and restores the search options saved for the
' kind. Typing, F3, F2 and the radio buttons search, sort or filter that view. A pick copies the
' current row's first two columns into returnCode and returnTitle, saves the search options and
' closes the popup, whose DropDownClosed is raised again as Closed; after a close without a pick
' both fields stay Nothing.
Imports System.Data.SqlClient
Imports Component_Library

Namespace الماس
''' <summary>
''' The goods picker: a list of goods that drops down under the control that opened it. A pick
''' (double-click or Enter) fills returnCode and returnTitle; closing the list raises Closed.
''' </summary>
Public Class dlgStrMenuKala

    ''' <summary>
    ''' Chooses the query Load runs. Its integer value also names the registry section
    ''' "SearchOption" &amp; value, so each kind keeps its own search options, and reordering the
    ''' members moves saved options to another kind.
    ''' </summary>
    Public Enum BankName
        Kala
        KalaKhrid
        KalaForosh
        KalaMoj
        KalaFactor
        HaveAnaliz
        HaveNotAnaliz
    End Enum

    ''' <summary>
    ''' Kind used by the constructors that take no BankName.
    ''' </summary>
    Private _BnkName As BankName = BankName.KalaFactor
    Private lan_en As New System.Globalization.CultureInfo("en-US")
    Private lan_fa As New System.Globalization.CultureInfo("fa-IR")
    Private dv As DataView
    Private _code As String
    ''' <summary>
    ''' Kept as text so Load can append it to the SQL; Load turns it back into a number with CDbl to
    ''' test for zero.
    ''' </summary>
    Private _codeLen As String
    Private _anbar As String
    Private cm As CurrencyManager
    ''' <summary>
    ''' Index of the match the next F3 press moves to in btnSearch_Click; txtValue_TextChanged sets
    ''' it back to 0.
    ''' </summary>
    Private i As Integer
    Private _showMojodi As Boolean = False
    Public returnCode As String
    Public returnTitle As String
    ''' <summary>
    ''' Created with an empty command on DBYear; Load sets its text and parameters before its single
    ''' Fill.
    ''' </summary>
    Private sdaKala As New SqlDataAdapter("", DBYear)
    Private DataSet1 As New DataSet
    Private WithEvents popup As Popup
    ''' <summary>
    ''' Table style of the grid and a layout switch: 1 for Kala and KalaMoj, which also hides the
    ''' price group, 2 for the stock queries, and 0 otherwise.
    ''' </summary>
    Private indx As Integer = 0

    Public Event Closed(ByVal sender As Object, ByVal e As EventArgs)

#Region " Sub New "
    Public Sub New(ByVal parent As Object)
        InitializeComponent()
        ' The popup hosts this control under parent and is shown at once, so every constructor
        ' ends with the list open; parent must be a Control or the CType throws.
        popup = New Popup(Me, CType(parent, Control))
        popup.Resizable = True
        popup.Show()
    End Sub

    Public Sub New(ByVal parent As Object, ByVal anbar As String, ByVal showMojodi As Boolean)
        InitializeComponent()
        _showMojodi = showMojodi
        _anbar = IIf(anbar = "", "1", anbar)
        popup = New Popup(Me, CType(parent, Control))
        popup.Resizable = True
        popup.Show()
    End Sub

    Public Sub New(ByVal bName As BankName, ByVal parent As Object)
        InitializeComponent()
        _BnkName = bName
        popup = New Popup(Me, CType(parent, Control))
        popup.Resizable = True
        popup.Show()
    End Sub

    Public Sub New(ByVal bName As BankName, ByVal parent As Object, ByVal anbar As String, ByVal showMojodi As Boolean)
        InitializeComponent()
        _BnkName = bName
        _showMojodi = showMojodi
        _anbar = IIf(anbar = "", "1", anbar)
        popup = New Popup(Me, CType(parent, Control))
        popup.Resizable = True
        popup.Show()
    End Sub

    ''' <summary>
    ''' Only this overload sets _code and _codeLen, which only the KalaMoj query filters on.
    ''' </summary>
    Public Sub New(ByVal bName As BankName, ByVal code As String, ByVal codeLen As Integer, ByVal parent As Object)
        _BnkName = bName
        _code = code
        _codeLen = CStr(codeLen)
        InitializeComponent()
        popup = New Popup(Me, CType(parent, Control))
        popup.Resizable = True
        popup.Show()
    End Sub
#End Region

    Private Sub dlgStrMenuKala_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        ' Gives the main form's picture box its default image back, replacing the goods picture
        ' that grdKala_CurrentRowChange may have shown.
        frmMain.picFentedor.Image = frmMain.ImgFentedor
        ' Back to the Persian keyboard (layout 00000429) when the setting asks for it.
        If CBool(Prn_Msg.rowStr("keyboardlang")) Then
            InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(lan_fa)
        End If
    End Sub

    Private Sub AccMenuCode_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        grdKala.Tip = Tip
        clsCalendar.Dv_ok = False
        If Not clsCalendar.Dv_ok Then
            Select Case _BnkName
                Case BankName.Kala
                    ' The fourteen columns of the UNION below (a plain * would not match it).
                    sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA"
                    indx = 1
                    grdKala.SetColumnSize = indx
                Case BankName.KalaMoj
                    ' Quotes in the prefix are doubled so it can sit inside the LIKE literal.
                    Dim codeText As String = If(_code, "").Replace("'", "''")
                    ' There are four shapes. No prefix and a length of 0 list all goods, a length
                    ' alone adds LEN(KCODE)=n, and a prefix alone adds the LIKE. Both together are
                    ' joined with AND: code "12" with codeLen 5 gives WHERE LEN(KCODE)=5 AND KCODE
                    ' LIKE '12%'.
                    sdaKala.SelectCommand.CommandText = IIf(_code = "", _
                        IIf(CDbl(_codeLen) = 0, "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA", "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE LEN(KCODE)=" & _codeLen), _
                        IIf(CDbl(_codeLen) = 0, "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE KCODE LIKE '" & codeText & "%'", "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE LEN(KCODE)=" & _codeLen & " AND KCODE LIKE '" & codeText & "%'"))
                    indx = 1
                    grdKala.SetColumnSize = indx
                    ' This kind has no group filter, so its box is hidden and the layout keeps one
                    ' row.
                    GroupBox2.Visible = False
                    TableLayoutPanel1.RowCount = 1
                Case BankName.KalaFactor
                    If _showMojodi Then
                        ' The stock variants pass the warehouse as a parameter, not as text, and
                        ' use table style 2.
                        sdaKala.SelectCommand.CommandText = "exec spn_GetKalaMojudi " & "@anbar" & ",0,'',null"
                        sdaKala.SelectCommand.Parameters.AddWithValue("@anbar", _anbar)
                        indx = 2
                    Else
                        sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA"
                    End If
                Case BankName.KalaKhrid
                    If _showMojodi Then
                        sdaKala.SelectCommand.CommandText = "exec spn_GetKalaMojudi " & "@anbar" & ",0,'',null" & vbCrLf & "WHERE KNOE<>1 AND KNOE<>2"
                        sdaKala.SelectCommand.Parameters.AddWithValue("@anbar", _anbar)
                        indx = 2
                    Else
                        ' Purchase lists leave out goods with KNOE 1 or 2; sale lists (KalaForosh)
                        ' leave out only KNOE 1.
                        sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE KNOE<>1 AND KNOE<>2"
                    End If
                Case BankName.KalaForosh
                    If _showMojodi Then
                        sdaKala.SelectCommand.CommandText = "exec spn_GetKalaMojudi " & "@anbar" & ",0,'',null" & vbCrLf & "WHERE KNOE<>1"
                        sdaKala.SelectCommand.Parameters.AddWithValue("@anbar", _anbar)
                        indx = 2
                    Else
                        sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,NULL AS KKOD,NULL AS KADDR,VAZN,CODEGROH FROM KALA WHERE KNOE<>1"
                    End If
                Case BankName.HaveAnaliz
                    ' Fills KEMTIAZ and VAZN with 1 so the columns still line up with the other
                    ' queries. CODEGROH is NULL here, so choosing a group in cmbGoroh hides every
                    ' row of this list.
                    sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,1 AS KEMTIAZ,NULL AS KKOD,NULL AS KADDR,1 AS VAZN,NULL AS CODEGROH FROM       KALA_ANALYST_CODE"
                Case BankName.HaveNotAnaliz
                    ' Lists only goods that have no row in KALA_ANALYST_CODE.
                    sdaKala.SelectCommand.CommandText = "SELECT KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,1 AS KEMTIAZ,NULL AS KKOD,NULL AS KADDR,1 AS VAZN,CODEGROH FROM       KALA WHERE KCODE NOT IN (SELECT KCODE FROM KALA_ANALYST_CODE)"
            End Select
            ' Every query gets a blank row appended by UNION, so its column list must stay
            ' union-compatible: fourteen columns in the order
            ' KCODE,KNAME,KFANI,KMOTVASET,KOMDE,KMSRFNGH,KMOTMSRF,KMSRFFRS,KMOTFRS,KEMTIAZ,KKOD,KADDR,VAZN,CODEGROH.
            ' Adding a column to one query means adding a placeholder here too.
            sdaKala.SelectCommand.CommandText &= " UNION SELECT 0,'', NULL,0,0,0,0,0,0,0,NULL,0,0,0"
            grdKala.CaptionText = "لیست کالاها"
            colCode.HeaderText = "کد"
            colName.HeaderText = "شرح"
            colFani.HeaderText = "کالای فنی"
            ' Load later reads Tables(1) for the group list, so the command text must return a
            ' second result set: the goods groups follow the list.
            sdaKala.SelectCommand.CommandText &= vbCrLf & "SELECT GCODE, GTITLE FROM TGOROH"
            ' Filled under the name "KALA": the first result set becomes table "KALA" and the
            ' group list becomes "KALA1", read below as Tables(0) and Tables(1).
            sdaKala.Fill(DataSet1, "KALA")
            ' The filled dataset, the ready flag and indx are stored in clsCalendar for other
            ' readers.
            clsCalendar.DataSet_kala = DataSet1
            clsCalendar.Dv_ok = True
            clsCalendar.indx_p = CByte(indx)
        Else
            indx = clsCalendar.indx_p
            DataSet1 = clsCalendar.DataSet_kala
        End If
        ' The grid shows the default view, so the sort set by the radio buttons and the RowFilter
        ' set by the search and the group box change what it shows.
        dv = DataSet1.Tables(0).DefaultView
        grdKala.DataSource = dv
        ' The table style at indx applies only once its MappingName equals the table name.
        grdKala.TableStyles(indx).MappingName = dv.Table.TableName
        For Each dataRow As DataRow In DataSet1.Tables(1).Rows
            cmbGoroh.AddItem(dataRow("GTITLE"), CStr(dataRow("GCODE")))
        Next
        ' cm follows the view's current row; its Position is a view index, the same kind of index
        ' DefaultView.Find returns.
        cm = CType(BindingContext(dv), CurrencyManager)
        Load_SearchInfo()
        ' Called with Nothing so the price labels, notes and picture reflect the first row before
        ' any navigation.
        grdKala_CurrentRowChange(Nothing)
        ' For indx 1 the price group is hidden, the grid fills the form and the freed width goes
        ' to the address column.
        If indx = 1 Then
            grpMab.Visible = False
            grdKala.Dock = DockStyle.Fill
            colCode.Width -= 40
            colName.Width -= 20
            colAdress.Width += 90
        End If
        colName.Width = 200
    End Sub

    Private Sub grdKala_CurrentRowChange(ByVal e As EventArgs) Handles grdKala.CurrentRowChange
        Try
            ' A missing KIMAGE column or a DBNull value throws in the cast and ends in the Catch;
            ' an empty array takes the Else. In both cases the default picture is shown.
            If CType(dv(cm.Position)("KIMAGE"), Byte()).Length > 0 Then
                frmMain.picFentedor.Image = SetPic()
            Else
                frmMain.picFentedor.Image = frmMain.ImgFentedor
            End If
        Catch ex As Exception
            frmMain.picFentedor.Image = frmMain.ImgFentedor
        End Try
        ' Price fields are cleared together if any of their columns is missing, which the
        ' HaveAnaliz queries can cause.
        Try
            txtShrh.Text = If(dv.Table.Columns.Contains("KAYAZ"), dv(cm.Position)("KAYAZ").ToString, "")
            txtOmde.Text = Class_Library.Functions.Float2Money(dv(cm.Position)("KOMDE").ToString)
            txtNghd.Text = Class_Library.Functions.Float2Money(dv(cm.Position)("KMOTFRS").ToString)
            txtModt.Text = Class_Library.Functions.Float2Money(dv(cm.Position)("KMOTVASET").ToString)
            txtMsrf.Text = Class_Library.Functions.Float2Money(dv(cm.Position)("KMOTMSRF").ToString)
        Catch ex As Exception
            txtOmde.Text = ""
            txtNghd.Text = ""
            txtModt.Text = ""
            txtMsrf.Text = ""
        End Try
    End Sub

    Private Function SetPic() As System.Drawing.Image
        ' Wraps the current row's bytes in a MemoryStream for Image.FromStream; a zero-length
        ' buffer returns Nothing instead of an image.
        Dim buffer As Byte() = CType(dv(grdKala.CurrentCell.RowNumber)("KIMAGE"), Byte())
        Dim memoryStream As New System.IO.MemoryStream(buffer)
        If memoryStream.Length = 0 Then Return Nothing
        Return System.Drawing.Image.FromStream(memoryStream)
    End Function

    Private Sub grdKala_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grdKala.DoubleClick
        Try
            ' Items 0 and 1 are KCODE and KNAME in the query's column order. The blank UNION row
            ' returns "0" and "". Any failure, such as a DBNull name, is swallowed, and the popup
            ' stays open with the return fields unchanged.
            returnCode = CStr(grdKala.CurrentItem(0))
            returnTitle = CStr(grdKala.CurrentItem(1))
            Save_SearchInfo()
            ' Closing the popup raises DropDownClosed and so Closed, after both return fields have
            ' been set.
            popup.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub popup_DropDownClosed(ByVal Sender As Object, ByVal e As EventArgs) Handles popup.DropDownClosed
        RaiseEvent Closed(Sender, e)
    End Sub

    Private Sub grdCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles btnSearch.KeyDown, txtValue.KeyDown, _
        rdbCode.KeyDown, rdbTitle.KeyDown, grdKala.KeyDown, rdbFani.KeyDown
        ' Escape closes without a pick, Enter picks, F3 moves to the next match and F2 cycles the
        ' search mode.
        If e.KeyCode = Keys.Escape Then
            popup.Close()
        ElseIf e.KeyCode = Keys.Return Then
            grdKala_DoubleClick(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F3 Then
            btnSearch_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F2 Then
            ChangeSearchOption()
        End If
    End Sub

    ''' <summary>
    ''' Each mode sorts the view on the column it searches, which DefaultView.Find in the search
    ''' handlers depends on, since Find matches the sort key. Code mode takes up to 6 digits and no
    ''' contains-search; title takes 30 characters and the technical code takes 15, typed with the
    ''' English layout.
    ''' </summary>
    Private Sub RadioBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdbCode.CheckedChanged, rdbTitle.CheckedChanged, rdbFani.CheckedChanged
        If rdbCode.Checked Then
            chkInText.Enabled = False
            txtValue.MaskType = MaskTextBox.Type.Digit
            txtValue.MaxLength = 6
            DataSet1.Tables(0).DefaultView.Sort = "KCODE"
            lblTitle.Text = rdbCode.Text & " :"
            InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(lan_fa)
        ElseIf rdbTitle.Checked Then
            chkInText.Enabled = True
            txtValue.MaskType = MaskTextBox.Type.None
            txtValue.MaxLength = 30
            DataSet1.Tables(0).DefaultView.Sort = "KNAME"
            lblTitle.Text = rdbTitle.Text & " :"
            InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(lan_fa)
        Else
            chkInText.Enabled = True
            txtValue.MaskType = MaskTextBox.Type.None
            txtValue.MaxLength = 15
            DataSet1.Tables(0).DefaultView.Sort = "KFANI"
            lblTitle.Text = rdbFani.Text & " :"
            InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(lan_en)
        End If
        grdKala_CurrentRowChange(Nothing)
        grdKala.Focus()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        If txtValue.Text = "" Then Exit Sub
        ' Contains mode builds "KNAME like '%x%'" and exact mode builds "KNAME='x'", with quotes
        ' doubled for the filter expression.
        Dim objectValue As String = IIf(rdbCode.Checked, "KCODE", IIf(rdbTitle.Checked, "KNAME", "KFANI"))
        Dim text As String
        If chkInText.Checked AndAlso chkInText.Enabled Then
            text = objectValue & " like '%" & txtValue.Text.Replace("'", "''") & "%'"
        Else
            text = objectValue & "='" & txtValue.Text.Replace("'", "''") & "'"
        End If
        ' Without the filter, repeated F3 presses step through the matches using field i. When
        ' i reaches the match count, i resets to 0 and the next press starts over. With the
        ' filter, the view is narrowed instead.
        If Not chlFilter.Checked Then
            Dim dataTable As DataTable = DataSet1.Tables(0)
            Dim array As DataRow() = dataTable.Select(text)
            ' With three matches, presses one to three select matches 0, 1 and 2. The fourth press
            ' only resets i, and the fifth selects match 0 again.
            If array.Length > 0 And i < array.Length Then
                grdKala.UnSelect(grdKala.CurrentRowIndex)
                ' Find returns the first view row whose sort key equals the matched value, so when
                ' several rows share a key it lands on the first of them.
                cm.Position = dataTable.DefaultView.Find(array(i)(objectValue))
                grdKala.Select(cm.Position)
                i += 1
            ElseIf array.Length > 0 Then
                i = 0
            End If
        Else
            dv.RowFilter = text
        End If
        grdKala.Focus()
    End Sub

    Public Function serchTitleSplit(ByVal fild As String, ByVal txt As String) As String
        Dim text As String = Nothing
        ' Every "+"-separated word must occur, and Arabic yeh is turned into Persian yeh. "a+b" on
        ' KNAME gives "KNAME like '%a%' AND KNAME like '%b%' ", since cutting four characters
        ' removes only the last "AND ".
        For Each text2 As String In txt.Split("+"c)
            text = text & fild & " like '%" & text2.Replace("ي", "ی") & "%' AND "
        Next
        text = text.Substring(0, text.Length - 4)
        Return text
    End Function

    Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.TextChanged
        If txtValue.Text = "" Then Exit Sub
        Dim objectValue As String = IIf(rdbCode.Checked, "KCODE", IIf(rdbTitle.Checked, "KNAME", "KFANI"))
        Dim text As String
        If chkInText.Checked AndAlso chkInText.Enabled Then
            ' Quotes are doubled before splitting, so every word reaches the filter already
            ' escaped.
            text = serchTitleSplit(objectValue, txtValue.Text.Replace("'", "''"))
        Else
            text = objectValue & "='" & txtValue.Text.Replace("'", "''") & "'"
        End If
        If Not chlFilter.Checked Then
            Try
                Dim dataTable As DataTable = DataSet1.Tables(0)
                Dim array As DataRow() = dataTable.Select(text)
                If array.Length > 0 Then
                    grdKala.UnSelect(grdKala.CurrentRowIndex)
                    ' While typing, the view jumps to match i, or to match 0 when i is past the
                    ' count. i is then reset, so the next F3 starts from the first match.
                    cm.Position = dataTable.DefaultView.Find(array(If(i < array.Length, i, 0))(objectValue))
                    grdKala.Select(cm.Position)
                    i = 0
                End If
            Catch ex As Exception
                ' A filter expression DataTable.Select cannot parse is reported here instead of
                ' breaking the typing.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End Try
            Exit Sub
        End If
        ' In filter mode each keystroke narrows the view itself, replacing any group filter.
        dv.RowFilter = text
    End Sub

    Private Sub dlgAccMenuCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            popup.Close()
        ElseIf e.KeyCode = Keys.F3 Then
            btnSearch_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F2 Then
            ChangeSearchOption()
        End If
    End Sub

    Private Sub ChangeSearchOption()
        If rdbCode.Checked Then
            rdbFani.Checked = True
        ElseIf rdbTitle.Checked Then
            rdbCode.Checked = True
        Else
            rdbTitle.Checked = True
        End If
    End Sub

    Private Sub grpBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtValue.KeyDown, grpBox.KeyDown
        If e.KeyCode = Keys.Return Then
            grdKala_DoubleClick(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Keys typed in the grid edit the search box, and each change runs txtValue_TextChanged.
    ''' Backspace drops the last character and digits are always appended; other characters are
    ''' appended only outside code mode.
    ''' </summary>
    Private Sub grdCode_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles grdKala.KeyPress
        Select Case e.KeyChar
            Case ChrW(8)
                If txtValue.Text.Length > 0 Then
                    txtValue.Text = txtValue.Text.Substring(0, txtValue.Text.Length - 1)
                End If
            Case "0"c To "9"c
                txtValue.Text &= e.KeyChar
            Case Else
                If Not rdbCode.Checked Then
                    txtValue.Text &= e.KeyChar
                End If
        End Select
    End Sub

    Private Sub Save_SearchInfo()
        ' Stores the mode as 0 for code, 1 for title and 2 for the technical code, under the
        ' section of the current kind, for Load_SearchInfo to read back.
        SaveSetting(ProgramRegEdit, "SearchOption" & CInt(_BnkName), "Option", IIf(rdbCode.Checked, 0, IIf(rdbTitle.Checked, 1, 2)))
        SaveSetting(ProgramRegEdit, "SearchOption" & CInt(_BnkName), "InText", chkInText.Checked)
        SaveSetting(ProgramRegEdit, "SearchOption" & CInt(_BnkName), "chlFilter", chlFilter.Checked)
    End Sub

    Private Sub Load_SearchInfo()
        ' A stored value other than 0 or 1 falls through to technical-code mode, and a
        ' non-numeric value makes CInt throw.
        Dim num As Integer = CInt(GetSetting(ProgramRegEdit, "SearchOption" & CInt(_BnkName), "Option", "0"))
        If num = 0 Then
            rdbCode.Checked = True
        ElseIf num = 1 Then
            rdbTitle.Checked = True
        Else
            rdbFani.Checked = True
        End If
        ' SaveSetting wrote the checkbox states as "True" or "False" text, which CBool turns back
        ' into Boolean values.
        chkInText.Checked = CBool(GetSetting(ProgramRegEdit, "SearchOption" & CInt(_BnkName), "InText", "False"))
        chlFilter.Checked = CBool(GetSetting(ProgramRegEdit, "SearchOption" & CInt(_BnkName), "chlFilter", "False"))
    End Sub

    Private Sub cmbGoroh_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbGoroh.SelectedIndexChanged
        ' IteamTag holds the GCODE that Load stored beside each group title. The filter replaces
        ' any search filter on the view.
        dv.RowFilter = "CODEGROH = " & cmbGoroh.IteamTag(cmbGoroh.SelectedIndex)
    End Sub

    Private Sub StatusBar1_PanelClick(ByVal sender As Object, ByVal e As StatusBarPanelClickEventArgs) Handles StatusBar1.PanelClick
    End Sub

    Private Sub grpBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles grpBox.Enter
    End Sub

    Private Sub grdKala_Navigate(ByVal sender As Object, ByVal ne As NavigateEventArgs) Handles grdKala.Navigate
    End Sub

    Private Sub chlFilter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chlFilter.CheckedChanged
    End Sub

    Private Sub TableLayoutPanel1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles TableLayoutPanel1.Paint
    End Sub

    Private Sub txtShrh_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtShrh.TextChanged
    End Sub

End Class
End Namespace
