' Builds the main window's menu and navigation tree from a table of system objects, filtered by
' the user's administrator flag and access list, and routes tree double-clicks, the Enter key and
' keyboard shortcuts into OpenForms and the toolbar handlers. It also fills the status bar with
' login details and loads per-user toolbar captions from stored settings. While a report loads,
' StartLoadReport adds a status item and starts both timers. EndLoadReport parks the returned item
' in the shared endReport field for Timer1 to remove on its next tick. Timer2 keeps the progress
' bar cycling while the bar is visible.
Namespace الماس
Partial Public Class sysMain
    Inherits System.Windows.Forms.Form

    Public WithEvents حوالهانبارToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents فاکتورفروشToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Public WithEvents فاکتورارزیToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnPrint3 As System.Windows.Forms.ToolStripSplitButton

#Region "تعاریف رویدادها و متدهای عمومی"

#Region "متعلقات دور از چشمان کاربر"
    Private WithEvents frmSearchSharh As سیستمی.sysSearchInSanads
#End Region

#Region "فرم ثبت حواله و فروش"
    ''' <summary>
    ''' Being declared WithEvents, any Handles clauses in this class follow whatever instance is
    ''' assigned here, so replacing the form rewires those handlers without AddHandler calls.
    ''' </summary>
    Public WithEvents frmSanad As accSanad
#End Region

#Region "فرم ریز پرداخت و دریافت"
    ''' <summary>
    ''' frmD and frmP share the type cbnDP but are separate fields, so each can hold its own
    ''' instance with its own event handlers.
    ''' </summary>
    Public WithEvents frmD As cbnDP
    Public WithEvents frmP As cbnDP
#End Region

#Region "فرم خدمات تجاری"
    Public WithEvents frmKh As cbnKhadamat
#End Region

#End Region

#Region "منو، درخت و نوار وضعیت"
    ''' <summary>
    ''' Builds one level of the menu and the tree from the rows whose ParentId is inParentId, and
    ''' recurses into each added row. Rows with PlGrp "h" are for administrators only, a "|" row is
    ''' a separator, a row of Type "a" only opens its submenu, and Types "v", "m" and "p" give the
    ''' tree icon that lets TreeView_DoubleClick open the row's URL.
    ''' </summary>
    Private Sub PopulateMenu(ByVal inParentId As Integer, ByVal inTreeNode As TreeNode, ByVal mnu As ToolStripMenuItem, ByVal dtSysObjects As DataTable)
        ' Set after a separator is added and cleared after each visible item, so a run of "|"
        ' rows, or "|" rows with only hidden rows between them, yields one separator. It starts
        ' False, so a level whose first shown row is "|" begins with a separator.
        Dim separatorAdded As Boolean = False
        ' Under ProgramID "DGUC" these URLs are shown disabled (the edition rule; its keys are hidden strings).
        Dim exceptionsItems() As String = {PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5468), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5452), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5360), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5634), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5652), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(5612), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159826), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159856), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159894), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(9654), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159926), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159960), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(9680), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(9972), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(9622), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(6424), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(159994), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160030), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160064), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160104), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160146), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160172), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160204), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160232), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160260), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160296), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160322), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160354), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160390), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160416), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160444), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160472), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160494), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160524), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160558), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160588), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160632), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160664), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160710), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160738), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160768), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160172), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160802), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160838), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10172), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10210), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10502), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10472), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10432), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10396), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10338), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10368), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10280), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10246), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10538), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10578), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160866), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160894), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160922), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10876), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10722), _
            PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(160962)}

        ' The filter is built from an Integer, so no quoting is needed. Children are added in the
        ' order Select returns them. The ParentId links must form a tree: a row whose chain leads
        ' back to itself would recurse without end.
        For Each dataRow As DataRow In dtSysObjects.Select("ParentId=" & inParentId)
            ' Administrators fall through here and see "h" rows. For other users these rows are
            ' dropped together with their whole subtree, since no recursion happens for them.
            If Not clsGeneralModule.sysLogin.IsAdministrator And dataRow("PlGrp") = "h" Then
                Continue For
            End If
            ' Type is trimmed, so a padded value such as "| " still counts as a separator.
            ' Separator rows add no tree node and are not recursed into.
            If Trim(dataRow("Type").ToString()) = "|" Then
                If Not separatorAdded Then
                    Dim value As New ToolStripSeparator
                    mnu.DropDownItems.Add(value)
                    separatorAdded = True
                End If
            ElseIf InHGD(dataRow("ObjId")) Then
                separatorAdded = False
                Dim toolStripMenuItem As New ToolStripMenuItem
                toolStripMenuItem.Text = dataRow("Text")
                ' The URL string kept in Tag is what the DGUC check below compares against
                ' exceptionsItems.
                toolStripMenuItem.Tag = dataRow("URL").ToString()
                ' Picture holds the image bytes. An empty array makes SetPic return Nothing,
                ' leaving the item without an image.
                If Not dataRow("Picture") Is DBNull.Value Then
                    toolStripMenuItem.Image = SetPic(dataRow("Picture"))
                    ' Fuchsia pixels in the loaded picture are drawn as transparent.
                    toolStripMenuItem.ImageTransparentColor = Color.Fuchsia
                End If
                mnu.DropDownItems.Add(toolStripMenuItem)
                ' Array.IndexOf compares the Tag string with each entry by exact, case-sensitive
                ' equality. A matching item is still added and its submenu still built; only the
                ' item itself is disabled.
                If clsGeneralModule.ProgramID = "DGUC" And Array.IndexOf(exceptionsItems, toolStripMenuItem.Tag) >= 0 Then
                    toolStripMenuItem.Enabled = False
                End If
                ' Every type other than "a", including types not listed below, gets
                ' MenuItem_Click.
                If Trim(dataRow("Type").ToString()) <> "a" Then
                    AddHandler toolStripMenuItem.Click, AddressOf MenuItem_Click
                End If
                Dim treeNode As New TreeNode(dataRow("Text").ToString())
                treeNode.Tag = dataRow("URL").ToString()
                ' Types other than "v", "m" and "p" leave the node's ImageIndex at its default of
                ' -1. For example, Type "m " trims to "m" and gets image 3.
                Select Case Trim(dataRow("Type").ToString())
                    Case "v"
                        treeNode.ImageIndex = 2
                        treeNode.SelectedImageIndex = 2
                    Case "m"
                        treeNode.ImageIndex = 3
                        treeNode.SelectedImageIndex = 3
                    Case "p"
                        treeNode.ImageIndex = 4
                        treeNode.SelectedImageIndex = 4
                End Select
                inTreeNode.Nodes.Add(treeNode)
                ' Depth-first: the added row's ObjId becomes the next parent, and its new node and
                ' item receive its children. With row 10 under parent 0 and row 25 under 10, a
                ' call for 0 adds 10, and the nested call adds 25 beneath it.
                PopulateMenu(dataRow("ObjId"), treeNode, toolStripMenuItem, dtSysObjects)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing for an empty array. The stream stays open for the life of the image.
    ''' </summary>
    Private Function SetPic(ByVal arrPicture As Byte()) As System.Drawing.Image
        ' The caller filters out DBNull before calling, so the array is not Nothing here. The
        ' stream's Length equals the array length.
        Dim stream As New System.IO.MemoryStream(arrPicture)
        If stream.Length = 0 Then
            Return Nothing
        End If
        ' Image.FromStream throws an ArgumentException when the bytes are not a readable image,
        ' and the exception propagates out of PopulateMenu.
        Return System.Drawing.Image.FromStream(stream)
    End Function

    ''' <summary>
    ''' True when the user may see the menu row: administrators see all, others the ids listed in
    ''' U_HGD (exact, case-sensitive match).
    ''' </summary>
    Private Function InHGD(ByVal id As String) As Boolean
        If clsGeneralModule.sysLogin.IsAdministrator Then
            Return True
        End If
        ' Linear scan that stops at the first match. An empty U_HGD hides every row from
        ' non-administrators.
        For Each text As String In clsGeneralModule.sysAccess.U_HGD
            If text = id Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub TreeView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView.DoubleClick
        ' Top-level nodes and rows of Type "a" have no icon (ImageIndex -1) and open nothing.
        If Not TreeView.SelectedNode Is Nothing AndAlso Not TreeView.SelectedNode.Tag Is DBNull.Value AndAlso TreeView.SelectedNode.ImageIndex <> -1 Then
            ' The node's Tag holds the row's URL string, and it is passed as is to OpenForms.
            OpenForms(TreeView.SelectedNode.Tag)
        End If
    End Sub

    Private Sub TreeView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView.KeyDown
        ' Enter reuses the double-click path. That handler reads only the selected node, so the
        ' Nothing sender and the KeyEventArgs passed as EventArgs are unused.
        If e.KeyCode = Keys.Return Then
            TreeView_DoubleClick(Nothing, e)
        End If
    End Sub

    ''' <summary>
    ''' A form's KeyDown sees keys pressed inside child controls only when KeyPreview is True.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                ' Borderless and sizable frames alternate; the window stays maximized in both.
                If FormBorderStyle = FormBorderStyle.None Then
                    FormBorderStyle = FormBorderStyle.Sizable
                    WindowState = FormWindowState.Maximized
                Else
                    FormBorderStyle = FormBorderStyle.None
                    WindowState = FormWindowState.Maximized
                End If
            Case Keys.F4
                tsbClose_Click(Nothing, Nothing)
                ' Handled stops F4 from being processed further once the close handler has run.
                e.Handled = True
            Case Keys.F1
                btnHelp_Click(Nothing, Nothing)
            Case Else
                ' Ctrl+1 to Ctrl+8 run the toolbar buttons tsb0 to tsb7.
                If e.Control And e.KeyCode = Keys.L Then
                    OpenForms(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10638))
                ElseIf e.Control And e.KeyCode = Keys.O Then
                    OpenForms(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10930))
                ElseIf e.Control And e.KeyCode = Keys.P Then
                    btnPrint_Click(Nothing, Nothing)
                ElseIf e.Control And e.KeyCode = Keys.D1 Then
                    ' Each button is passed as sender, so one tsb_Click serves all eight and tells
                    ' them apart by sender.
                    tsb_Click(tsb0, Nothing)
                ElseIf e.Control And e.KeyCode = Keys.D2 Then
                    tsb_Click(tsb1, Nothing)
                ElseIf e.Control And e.KeyCode = Keys.D3 Then
                    tsb_Click(tsb2, Nothing)
                ElseIf e.Control And e.KeyCode = Keys.D4 Then
                    tsb_Click(tsb3, Nothing)
                ElseIf e.Control And e.KeyCode = Keys.D5 Then
                    tsb_Click(tsb4, Nothing)
                ElseIf e.Control And e.KeyCode = Keys.D6 Then
                    tsb_Click(tsb5, Nothing)
                ElseIf e.Control And e.KeyCode = Keys.D7 Then
                    tsb_Click(tsb6, Nothing)
                ElseIf e.Control And e.KeyCode = Keys.D8 Then
                    tsb_Click(tsb7, Nothing)
                End If
        End Select
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click, PictureBox2.Click
        ' Shows one of the two panels: the open tree or its closed strip.
        pnlColsed.Visible = (Splitter1.Visible = pnlOpend.Visible)
        pnlOpend.Visible = Not pnlColsed.Visible
    End Sub

    ''' <summary>
    ''' Label items and value items alternate; the database name is shown to administrators only.
    ''' </summary>
    Public Sub SetStatusBar()
        ' Items 0 to 9 must already exist in this order, and 10 and 11 as well for administrators.
        ' For non-administrators, items 10 and 11 keep whatever text they had before.
        StatusStrip1.Items(0).Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(62770)
        StatusStrip1.Items(1).Text = clsGeneralModule.sysLogin.UserName
        StatusStrip1.Items(2).Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(94732)
        StatusStrip1.Items(3).Text = clsGeneralModule.sysLogin.MarkzName
        StatusStrip1.Items(4).Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161144)
        StatusStrip1.Items(5).Text = clsGeneralModule.sysLogin.DaftarName
        StatusStrip1.Items(6).Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161158)
        StatusStrip1.Items(7).Text = clsGeneralModule.sysLogin.CompanyName
        StatusStrip1.Items(8).Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161184)
        StatusStrip1.Items(9).Text = clsGeneralModule.sysLogin.YearMali
        If Not clsGeneralModule.sysLogin.IsAdministrator Then
            Exit Sub
        End If
        StatusStrip1.Items(10).Text = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161206)
        StatusStrip1.Items(11).Text = clsGeneralModule.sysLogin.DBName
    End Sub

    ''' <summary>
    ''' Button captions are stored per user under ProgramRegEdit.
    ''' </summary>
    Public Sub SetToolBar()
        ' The section and key names are hidden strings. GetSetting refuses an empty key, so where
        ' they cannot be read the buttons keep the captions the designer gives them.
        Try
            ' Each user gets a separate section, because UserID is prefixed to the section name.
            ' The default "" leaves a button with an empty caption when nothing is stored. If one
            ' call throws an ArgumentException, the buttons after it keep their designer captions,
            ' while the buttons before it keep the loaded values.
            tsb0.Text = GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2548), "")
            tsb1.Text = GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(27128), "")
            tsb2.Text = GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(61368), "")
            tsb3.Text = GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(81284), "")
            tsb4.Text = GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(81290), "")
            tsb5.Text = GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(63086), "")
            tsb6.Text = GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(81296), "")
            tsb7.Text = GetSetting(clsGeneralModule.ProgramRegEdit, clsGeneralModule.sysLogin.UserID & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161234), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(81302), "")
        Catch ex As ArgumentException
        End Try
    End Sub

    ''' <summary>
    ''' Adds a "loading report" item to the status bar and starts the busy bar. The item returned
    ''' is handed back to EndLoadReport, and Timer1 removes it.
    ''' </summary>
    Public Function StartLoadReport(ByVal rptName As String) As ToolStripItem
        ' The item's text is the prefix, then rptName, then the suffix. Items.Add appends, so the
        ' new item sits after the fixed status items, and several loading reports each get their
        ' own item.
        StatusStrip1.Items.Add(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(161244) & rptName & PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(13800))
        ToolStripProgressBar1.Visible = True
        Timer1.Enabled = True
        Timer2.Enabled = True
        ' Because Add appends, the last item is the one just added.
        Return StatusStrip1.Items(StatusStrip1.Items.Count - 1)
    End Function

    Public Sub EndLoadReport(ByVal toolStrip As ToolStripItem)
        ' endReport holds a single item. A second call before Timer1's next tick replaces it, and
        ' only the later item is then removed.
        endReport = toolStrip
        ' The bar is hidden at once, and Timer2 stops stepping it while it is hidden, even though
        ' that timer stays enabled.
        ToolStripProgressBar1.Visible = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not endReport Is Nothing Then
            StatusStrip1.Items.Remove(endReport)
            endReport = Nothing
            ' Both timers stop only when at least 20 items remain after the removal. For example,
            ' if 13 items drop to 12, both keep running, and their later ticks do nothing until
            ' the next EndLoadReport or until the bar is shown again.
            If StatusStrip1.Items.Count >= 20 Then
                ToolStripProgressBar1.Visible = False
                Timer1.Enabled = False
                Timer2.Enabled = False
            End If
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The bar cycles as a busy sign rather than showing progress.
        If ToolStripProgressBar1.Visible Then
            ' Resetting at Maximum makes the bar wrap. With Maximum 100 and Step 10, the value
            ' runs 10, 20 up to 100, then goes to 0 and steps to 10 on the same tick. PerformStep
            ' does not go past Maximum.
            If ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum Then
                ToolStripProgressBar1.Value = 0
            End If
            ToolStripProgressBar1.PerformStep()
        End If
    End Sub
#End Region

End Class
End Namespace
