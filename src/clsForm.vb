' Holds one form's toolbar state and default button actions for a form hosted in the main MDI
' window. The state covers print, second and third print, refresh and help. Each Boolean setter
' stores its value and then reruns the main form's MDI child activation handler. The btnHavaleName
' setter instead writes straight to a main-form menu item's text. Subclasses override the click
' methods; print and refresh do nothing here, and help opens the shared help URL.
Namespace الماس
Public Class clsForm

#Region " Public Property & Method "

    ''' <summary>
    ''' Only the first print button starts enabled and visible; the second and third print buttons,
    ''' refresh and help all start False, so a subclass must switch on the ones it uses.
    ''' </summary>
    Private mbtnPrintEnabled As Boolean = True
    Public Property btnPrintEnabled() As Boolean
        Get
            Return mbtnPrintEnabled
        End Get
        Set(ByVal Value As Boolean)
            mbtnPrintEnabled = Value
            ' Passing Nothing for sender and event args reruns the main form's activation handler
            ' right after the change, instead of waiting for the next child activation; setting
            ' several flags in a row runs it once per flag.
            clsGeneralModule.frmMain.sysMain_MdiChildActivate(Nothing, Nothing)
        End Set
    End Property


    Private mbtnPrintVisible As Boolean = True
    Public Property btnPrintVisible() As Boolean
        Get
            Return mbtnPrintVisible
        End Get
        Set(ByVal Value As Boolean)
            mbtnPrintVisible = Value
            clsGeneralModule.frmMain.sysMain_MdiChildActivate(Nothing, Nothing)
        End Set
    End Property


    Private mbtnPrint2Enabled As Boolean = False
    Public Property btnPrint2Enabled() As Boolean
        Get
            Return mbtnPrint2Enabled
        End Get
        Set(ByVal Value As Boolean)
            mbtnPrint2Enabled = Value
            clsGeneralModule.frmMain.sysMain_MdiChildActivate(Nothing, Nothing)
        End Set
    End Property


    Private mbtnPrint2Visible As Boolean = False
    Public Property btnPrint2Visible() As Boolean
        Get
            Return mbtnPrint2Visible
        End Get
        Set(ByVal Value As Boolean)
            mbtnPrint2Visible = Value
            clsGeneralModule.frmMain.sysMain_MdiChildActivate(Nothing, Nothing)
        End Set
    End Property


    Private mbtnPrint3Enabled As Boolean = False
    Public Property btnPrint3Enabled() As Boolean
        Get
            Return mbtnPrint3Enabled
        End Get
        Set(ByVal Value As Boolean)
            mbtnPrint3Enabled = Value
            clsGeneralModule.frmMain.sysMain_MdiChildActivate(Nothing, Nothing)
        End Set
    End Property


    Private mbtnPrint3Visible As Boolean = False
    Public Property btnPrint3Visible() As Boolean
        Get
            Return mbtnPrint3Visible
        End Get
        Set(ByVal Value As Boolean)
            mbtnPrint3Visible = Value
            clsGeneralModule.frmMain.sysMain_MdiChildActivate(Nothing, Nothing)
        End Set
    End Property

    Private mbtnHavaleName As String = ""
    Public Property btnHavaleName() As String
        Get
            Return mbtnHavaleName
        End Get
        Set(ByVal Value As String)
            mbtnHavaleName = Value
            ' This setter does not rerun the activation handler; it sets the shared menu item's
            ' text directly, so the text stays whatever was set last.
            clsGeneralModule.frmMain.حوالهانبارToolStripMenuItem.Text = Value
        End Set
    End Property


    Private mbtnRefreshEnabled As Boolean = False
    Public Property btnRefreshEnabled() As Boolean
        Get
            Return mbtnRefreshEnabled
        End Get
        Set(ByVal Value As Boolean)
            mbtnRefreshEnabled = Value
            clsGeneralModule.frmMain.sysMain_MdiChildActivate(Nothing, Nothing)
        End Set
    End Property

    Private mbtnHelpEnabled As Boolean = False
    Public Property btnHelpEnabled() As Boolean
        Get
            Return mbtnHelpEnabled
        End Get
        Set(ByVal Value As Boolean)
            mbtnHelpEnabled = Value
            clsGeneralModule.frmMain.sysMain_MdiChildActivate(Nothing, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' The empty base bodies make print and refresh no-ops unless a subclass overrides them.
    ''' </summary>
    Public Overridable Sub btnPrint_Click()

    End Sub

    Public Overridable Sub btnRefresh_Click()

    End Sub

    Public Overridable Sub btnHelp_Click()
        ' Opens help at the URL held in clsGeneralModule, with this object passed as the parent.
        Help.ShowHelp(Me, clsGeneralModule.HelpURL)
    End Sub

#End Region

End Class
End Namespace
