' A dialog for picking one row from a database query and entering amounts for it. LoadArzTypes
' fills a combo box and two parallel lists from the query, and choosing a combo item copies that
' row's stored value into txtEqual. txtArz and txtArzKol exclude each other, and OK is accepted
' only once CheckInformation passes. On OK the dialog publishes the chosen row's symbol in
' ArzSymbol. A caller may set ArzType before showing the dialog to preselect an item by its tag.
Imports System.Data.SqlClient
Imports Class_Library.MessageBox

Namespace الماس
Public Class dlgAccArzKol

    ''' <summary>
    ''' Entry i of aryEzual and arySymbol belongs to combo item i, so LoadArzTypes must fill all
    ''' three together, and lookups index them by SelectedIndex.
    ''' </summary>
    Private aryEzual As New ArrayList
    Private arySymbol As New ArrayList
    ''' <summary>
    ''' Input set by the caller before Load; ArzSymbol is the output to read after OK.
    ''' </summary>
    Public ArzType As String
    Public ArzSymbol As String


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        LoadArzTypes()

    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CheckInformation() = False Then Exit Sub

        ArzSymbol = CStr(arySymbol.Item(cmbArzType.SelectedIndex))

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    ''' <summary>
    ''' Warns and focuses the offending box, then returns the default False; it returns True only
    ''' when a type is chosen, txtArz or txtArzKol is filled, and txtEqual is non-empty.
    ''' </summary>
    Private Function CheckInformation() As Boolean
        If cmbArzType.Text = "" Then
            ShowMessage(Msg_scheme_Arz, MessageDlgType.WARNING)

            cmbArzType.Focus()
            Exit Function
        ElseIf txtArz.Text = "" And txtArzKol.Text = "" Then

            ShowMessage(Msg_define_Arz_kol, MessageDlgType.WARNING)
            txtArz.Focus()
            Exit Function
        ElseIf txtEqual.Text = "" Then

            ShowMessage(Msg_define_Arz_ezafi, MessageDlgType.WARNING)
            txtEqual.Focus()
            Exit Function
        End If

        Return True

    End Function
    Private Sub dlgAccArz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tezafi As String
        ' Selecting an item fires SelectedIndexChanged, which overwrites txtEqual, so any
        ' non-empty value already present is saved here and restored afterwards.
        tezafi = txtEqual.Text
        If ArzType <> "" Then
            cmbArzType.SelectedIndex = cmbArzType.FindTag(ArzType)
            If tezafi <> "" Then
                txtEqual.Text = tezafi
            End If

        Else
            If cmbArzType.Items.Count > 0 Then cmbArzType.SelectedIndex = 0
        End If
        cmbArzType.Focus()
    End Sub
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If (sysAccess.U_ADD = False) Then
            ShowMessage(Msg_no_Add, MessageDlgType.WARNING)
            Exit Sub
        End If

        With New مالی.dlgAccArzDefine(CType(Nothing, مالی.accParamtr))
            .Text = Msg_new_Arz
            .ShowDialog()
            .Dispose()
        End With
        LoadArzTypes()
        ' Reloading clears the combo, so the load logic is rerun below to reselect ArzType or the
        ' first item.
        Me.DialogResult = Windows.Forms.DialogResult.None

        dlgAccArz_Load(Nothing, Nothing)
    End Sub
    Private Sub LoadArzTypes()
        Dim adap As New SqlDataAdapter(AccArzSelectSql, DBBase)
        Dim row As DataRow
        Dim Ds As New DataSet
        Ds.Clear()
        aryEzual.Clear()
        arySymbol.Clear()
        cmbArzType.Items.Clear()

        adap.Fill(Ds)
        For Each row In Ds.Tables(0).Rows
            aryEzual.Add(row(Field_scheme_arzi_ezafi))
            arySymbol.Add(row(Field_scheme_arzi_symbol))
            cmbArzType.AddItem(row(Field_scheme_arzi_type), CStr(row(Field_arz_id)))
        Next

    End Sub
    Private Sub cmbArzType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbArzType.SelectedIndexChanged
        ' A value of -1 means nothing is selected and there is no matching list entry to read.
        If cmbArzType.SelectedIndex < 0 Then Exit Sub
        txtEqual.Text = CStr(aryEzual.Item(cmbArzType.SelectedIndex))
    End Sub
    Private Sub txtArz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArz.TextChanged
        ' Typing in one box disables the other until the first is emptied again.
        If txtArz.Text <> "" Then
            txtArzKol.Enabled = False
        Else
            txtArzKol.Enabled = True
        End If

    End Sub

    Private Sub txtArzKol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArzKol.TextChanged
        If txtArzKol.Text <> "" Then
            txtArz.Enabled = False
        Else
            txtArz.Enabled = True
        End If
    End Sub
End Class
End Namespace
