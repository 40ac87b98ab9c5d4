Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

    Friend WithEvents cmdInsHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdEditHdr As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdInsITM As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdDelITM As System.Data.SqlClient.SqlCommand
    Friend WithEvents cmdDelFactor As System.Data.SqlClient.SqlCommand
    Friend WithEvents txtAccName1 As System.Windows.Forms.Label
    Friend WithEvents pnlAcc2 As System.Windows.Forms.Panel
    Friend WithEvents txtAccName2 As System.Windows.Forms.Label
    Friend WithEvents colT2Baste As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colTol As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colArze As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colTdad As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents colTolAbzar As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents cmdSetEditFactor As System.Data.SqlClient.SqlCommand
    Friend WithEvents lblMabKol As System.Windows.Forms.Label
    Friend WithEvents lblMab As System.Windows.Forms.Label
    Friend WithEvents lblKosorat As System.Windows.Forms.Label
    Friend WithEvents lblEzafat As System.Windows.Forms.Label
    Friend WithEvents btnSanad As Component_Library.MaskButton
    Friend WithEvents lblSpace As System.Windows.Forms.Label
    Friend WithEvents txtPorsantName As System.Windows.Forms.Label
    Friend WithEvents txtPorsant As Component_Library.PopupComboBox
    Friend WithEvents txtDateModat As Component_Library.PopupComboBox
    Friend WithEvents cmdExportSanad As System.Data.SqlClient.SqlCommand
    Friend WithEvents lblPorsantMab As System.Windows.Forms.Label
    Friend WithEvents txtPorsantMab As System.Windows.Forms.Label
    Friend WithEvents lblPorsant As System.Windows.Forms.Label
    Friend WithEvents btnKosorat As Component_Library.MaskButton
    Friend WithEvents btnEzafat As Component_Library.MaskButton
    Friend WithEvents txtLastForosh As System.Windows.Forms.Label
    Friend WithEvents txtMojodi As System.Windows.Forms.Label
    Friend WithEvents txtLastKharid As System.Windows.Forms.Label
    Friend WithEvents lblLastKharid As System.Windows.Forms.Label
    Friend WithEvents lblLastForosh As System.Windows.Forms.Label
    Friend WithEvents lblMojodi As System.Windows.Forms.Label
End Class
End Namespace
