' Lets the user pick a currency rate type from the ArzType table, shows its Equal value and hands
' back its Symbol. LoadArzTypes fills the combo and two lists in the same row order, so one
' SelectedIndex reads all three. A caller can set ArzType to a row ID before showing the form to
' preselect that row, and reads ArzSymbol after OK. The New button opens a definition dialog, then
' reloads the list and reapplies the startup selection.
Imports System.Data.SqlClient

Namespace الماس
Public Class dlgAccArz

    ''' <summary>
    ''' Kept parallel to cmbArzType items: index i holds the Equal and Symbol of the row shown at
    ''' item i.
    ''' </summary>
    Dim aryEzual As New ArrayList
    Dim arySymbol As New ArrayList
    Public ArzType As String
    Public ArzSymbol As String
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        LoadArzTypes()

    End Sub

    ''' <summary>
    ''' Clears all three collections before refilling, so they stay aligned after a reload.
    ''' </summary>
    Private Sub LoadArzTypes()
        Dim DA As New SqlDataAdapter("select * from ArzType", DBBase)
        Dim ds As New DataSet

        Dim DR As DataRow
        ds.Clear()
        aryEzual.Clear()
        arySymbol.Clear()
        cmbArzType.Items.Clear()
        DA.Fill(ds)
        For Each DR In ds.Tables(0).Rows
            aryEzual.Add(DR("Equal"))
            arySymbol.Add(DR("Symbol"))
            cmbArzType.AddItem(DR("Name"), CStr(DR("ID")))
        Next

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not CheckInformation() Then Exit Sub
        ArzSymbol = CStr(arySymbol(cmbArzType.SelectedIndex))
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks fields in order; the first empty one gets a warning and the focus.
    ''' </summary>
    Private Function CheckInformation() As Boolean
        If cmbArzType.Text = "" Then
            Class_Library.MessageBox.ShowMessage("نام نرخ ارز مشخص نشده است.", Class_Library.MessageBox.MessageDlgType.Warning)
            cmbArzType.Focus()
            Return False
        End If
        If txtArz.Text = "" Then
            Class_Library.MessageBox.ShowMessage("درصد نرخ ارز مشخص نشده است.", Class_Library.MessageBox.MessageDlgType.Warning)
            txtArz.Focus()
            Return False
        End If
        If txtEqual.Text = "" Then
            Class_Library.MessageBox.ShowMessage("معادل نرخ ارز مشخص نشده است.", Class_Library.MessageBox.MessageDlgType.Warning)
            txtEqual.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves txtEqual first because setting SelectedIndex raises SelectedIndexChanged, which
    ''' overwrites it with the table's Equal; a non-empty value from the caller is then put back.
    ''' </summary>
    Private Sub dlgAccArz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim str As String = txtEqual.Text
        If ArzType <> "" Then
            cmbArzType.SelectedIndex = cmbArzType.FindTag(ArzType)
            If str <> "" Then
                txtEqual.Text = str
            End If
        Else
            If cmbArzType.Items.Count > 0 Then
                cmbArzType.SelectedIndex = 0
            End If
        End If
        cmbArzType.Focus()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If Not sysAccess.U_ADD Then
            Class_Library.MessageBox.ShowMessage("شما اجازه تعریف انواع نرخ ارز را ندارید", Class_Library.MessageBox.MessageDlgType.Warning)
            Exit Sub
        End If
        With New مالی.dlgAccArzDefine(Nothing)
            .Text = "تعریف انواع نرخ ارز"
            .ShowDialog()
            .Dispose()
        End With
        ' Keeps this dialog open after the definition dialog closes.
        Me.DialogResult = Windows.Forms.DialogResult.None
        LoadArzTypes()
        dlgAccArz_Load(Nothing, Nothing)
    End Sub

    Private Sub cmbArzType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbArzType.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, for example after the items are cleared
        ' during a reload.
        If cmbArzType.SelectedIndex < 0 Then Exit Sub
        txtEqual.Text = CStr(aryEzual(cmbArzType.SelectedIndex))
    End Sub

End Class
End Namespace
