Namespace الماس
Partial Class cbnKhadamat
    Inherits clsForm

    Friend WithEvents txtDP As Component_Library.PopupComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtKalaName As Component_Library.MaskTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDateT As Component_Library.PopupComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmdExportSanad As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdSetEditKhadamat As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdDelKhadamat As System.Data.SqlClient.SqlCommand
    Friend WithEvents btnNew As Component_Library.MaskButton
    Friend WithEvents btnSanad As Component_Library.MaskButton
    Friend WithEvents lblSpace As System.Windows.Forms.Label
    Friend WithEvents lblSpace1 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As Component_Library.MaskButton
    Friend WithEvents btnEdit As Component_Library.MaskButton
    Friend WithEvents btnSave As Component_Library.MaskButton
    Friend WithEvents txtMoshtariName As Component_Library.MaskTextBox
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents lblMande As System.Windows.Forms.Label
    Friend WithEvents btnNext As Component_Library.MaskButton
    Friend WithEvents btnPreview As Component_Library.MaskButton
    Friend WithEvents txtMande As System.Windows.Forms.Label
    Public WithEvents txtMoshtari As Component_Library.PopupComboBox
    Friend WithEvents lblDP As System.Windows.Forms.Label
    Friend WithEvents txtDate As Component_Library.PopupComboBox
    Public WithEvents txtNo As Component_Library.MaskTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSanad As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtMarkaz As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtSerial As Component_Library.MaskTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents txtShrh As Component_Library.MaskTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDateG As Component_Library.PopupComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDateF As Component_Library.PopupComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents txtFactor As Component_Library.MaskTextBox
End Class
End Namespace
