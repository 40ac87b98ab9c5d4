Namespace الماس.مالی
''' <summary>
''' Screen opened inside the main window by the dispatchers; frmName tells which menu entry opened
''' it, and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class accDefineCodes
    Inherits clsForm

    Public Enum frmName
        frmInitialAmounts
        definebil
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.frmInitialAmounts ' clsOpenACC, SetInitialAmounts
                Me.Text = "تعريف كدهاي مالي"
            Case frmName.definebil ' sysMain.OpenForms, Enter.rptCode
                Me.Text = "تعریف کدها"
        End Select
    End Sub

End Class
End Namespace
