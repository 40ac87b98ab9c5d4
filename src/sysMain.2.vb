Namespace الماس
Partial Public Class sysMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public, unlike most controls here, so code outside this form can reach these menu items and
    ''' the print split button.
    ''' </summary>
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
    ''' These fields are declared WithEvents, so assigning a new window detaches Handles clauses
    ''' from the previous instance and attaches them to the new one. Setting a field to Nothing
    ''' detaches them without closing that window.
    ''' </summary>
    Public WithEvents frmSanad As accSanad
#End Region

#Region "فرم ریز پرداخت و دریافت"
    ''' <summary>
    ''' frmD and frmP share the cbnDP type but are separate fields, so each holds its own window. A
    ''' Handles clause naming frmD never fires for frmP's instance.
    ''' </summary>
    Public WithEvents frmD As cbnDP
    Public WithEvents frmP As cbnDP
#End Region

#Region "فرم خدمات تجاری"
    Public WithEvents frmKh As cbnKhadamat
#End Region

#End Region

End Class
End Namespace
