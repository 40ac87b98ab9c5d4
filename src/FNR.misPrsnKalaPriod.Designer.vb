Namespace الماس
Partial Class misPrsnKalaPriod
    Inherits clsForm

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblBed As System.Windows.Forms.Label
    Friend WithEvents lblBes As System.Windows.Forms.Label
    Friend WithEvents txtMande As System.Windows.Forms.Label
    Friend WithEvents txtMAvg As System.Windows.Forms.Label
    Friend WithEvents txtNAvg As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlAnbar As System.Windows.Forms.Panel
    Friend WithEvents txtAnbar As System.Windows.Forms.Label
    Friend WithEvents cmbAnbar As Component_Library.PopupComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSumS As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSumV As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNumS As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNumV As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAvgDiff As System.Windows.Forms.Label
    Friend WithEvents btnAvg As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlModat As System.Windows.Forms.Panel
    Friend WithEvents colCheck As Component_Library.FormattableBooleanColumn
    Friend WithEvents lblTitle As Component_Library.CustomLabel
    Friend WithEvents DataGridTableStyleControl2 As Component_Library.DataGridTableStyleControl
    Friend WithEvents colKala As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colVNum As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colVMab As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colSMab As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colMNum As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colMMab As Component_Library.FormattableTextBoxColumn
    Friend WithEvents pnlHsb As System.Windows.Forms.GroupBox
    Friend WithEvents pnlKala As System.Windows.Forms.GroupBox
    Friend WithEvents colSNum As Component_Library.FormattableTextBoxColumn
    Friend WithEvents txtDateFrom As Component_Library.PopupComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDateTo As Component_Library.PopupComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents colRadif As Component_Library.FormattableTextBoxColumn
End Class
End Namespace
