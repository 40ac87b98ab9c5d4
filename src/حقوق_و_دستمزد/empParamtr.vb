Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Screen opened inside the main window by clsOpenEmp; frmName tells which menu entry opened it,
''' and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class empParamtr
    Inherits clsForm

    Public Enum frmName
        eEstekhdam
        eKindPost
        eKindMorkhsi
        eKindMamoriat
        eSpeacList
        eMoavaghe
        eKindMaharat
        eLevelSalary
        eVam
        eBank
        eVahedEsrar
        eMarkz
        eKindLbaskar
        eEnfsal
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.eEstekhdam ' frmEstekhdam
                Me.Text = "انواع استخدام"
            Case frmName.eKindPost ' frmKindPost
                Me.Text = "انواع پست"
            Case frmName.eKindMorkhsi ' frmKindMorkhsi
                Me.Text = "انواع مرخصی"
            Case frmName.eKindMamoriat ' frmKindMamoriat
                Me.Text = "انواع ماموریت"
            Case frmName.eSpeacList ' frmKindTakhasos
                Me.Text = "انواع تخصص"
            Case frmName.eMoavaghe ' frmMoavaghe
                Me.Text = "معوقه"
            Case frmName.eKindMaharat ' frmKindMaharat
                Me.Text = "انواع مهارت"
            Case frmName.eLevelSalary ' frmKindMadrak
                Me.Text = "انواع مدرک"
            Case frmName.eVam ' frmVam
                Me.Text = "انواع وام"
            Case frmName.eBank ' frmBank
                Me.Text = "بانک ها"
            Case frmName.eVahedEsrar ' frmVahed
                Me.Text = "واحدها"
            Case frmName.eMarkz ' frmMarkz
                Me.Text = "مراکز"
            Case frmName.eKindLbaskar ' frmKindLbaskar
                Me.Text = "انواع لباس کار"
            Case frmName.eEnfsal ' frmEnfsal
                Me.Text = "انواع انفصال"
        End Select
    End Sub

End Class
End Namespace
