Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

    Friend WithEvents colMab As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colSum As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colVahed As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colNumKoli As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents grpSum As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSumKhales As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblNaghd As System.Windows.Forms.Label
    Friend WithEvents txtShrh As Component_Library.MaskTextBox
    Friend WithEvents chkNaghd As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDate As Component_Library.PopupComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtNo As Component_Library.MaskTextBox
    Friend WithEvents txtMarkaz As System.Windows.Forms.Label
    Friend WithEvents txtSanad As System.Windows.Forms.Label
    Friend WithEvents txtDateTahvil As Component_Library.PopupComboBox
    Friend WithEvents txtMande As System.Windows.Forms.Label
    Friend WithEvents txtEtebar As System.Windows.Forms.Label
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents grpRadif As System.Windows.Forms.GroupBox
    Friend WithEvents txtAcc1 As Component_Library.PopupComboBox
    Friend WithEvents txtAcc2 As Component_Library.PopupComboBox
    Friend WithEvents txtSerial As Component_Library.MaskTextBox
    Friend WithEvents lblMande As System.Windows.Forms.Label
    Friend WithEvents lblEtebar As System.Windows.Forms.Label
    Friend WithEvents lblAcc2 As System.Windows.Forms.Label

End Class
End Namespace
