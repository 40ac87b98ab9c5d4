Namespace الماس
Partial Class cbnCheckDP
    Inherits الماس.clsForm

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbField As Component_Library.CustomComboBox
    Friend WithEvents txtValue As Component_Library.MaskTextBox
    Friend WithEvents btnSearch As Component_Library.MaskButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMarkaz As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSanad As System.Windows.Forms.Label
    Friend WithEvents txtNo As Component_Library.MaskTextBox
    Friend WithEvents txtDate As Component_Library.PopupComboBox
    Friend WithEvents txtRadif As System.Windows.Forms.Label
    Friend WithEvents cmdEditHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdInsHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdDelITM As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdSetEditPayment As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdDelPayment As System.Data.SqlClient.SqlCommand
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents cmdExportSanad As System.Data.SqlClient.SqlCommand
    Friend WithEvents btnNext As Component_Library.MaskButton
    Friend WithEvents btnPreview As Component_Library.MaskButton
    Friend WithEvents cmbKindC As Component_Library.CustomComboBox
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents colDate1 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colNo1 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colMab1 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colStatus1 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colHesab1 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colBank1 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colDate2 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colNo2 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colMab2 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colStatus2 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colHesab2 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents colBank2 As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents grd1 As Component_Library.DataGridControl
    Friend WithEvents grd2 As Component_Library.DataGridControl
End Class
End Namespace
