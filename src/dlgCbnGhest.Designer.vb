Namespace الماس
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCbnGhest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New Component_Library.MaskButton
        Me.btnCancel = New Component_Library.MaskButton
        Me.grd = New Component_Library.DataGridControl
        Me.DataGridTableStyleControl1 = New Component_Library.DataGridTableStyleControl
        Me.GH_No = New Component_Library.DataGridRowSelectedColumnControl
        Me.GH_Date = New Component_Library.DataGridRowSelectedColumnControl
        Me.GH_Mab = New Component_Library.DataGridRowSelectedColumnControl
        Me.Gh_Shrh = New Component_Library.DataGridRowSelectedColumnControl
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.ForeColor = System.Drawing.Color.Navy
        Me.btnOK.Location = New System.Drawing.Point(706, 264)
        Me.btnOK.MaskType = Component_Library.MaskButton.Type.OK
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.SchemeColor = Component_Library.MaskButton.Scheme.BNI
        Me.btnOK.Size = New System.Drawing.Size(96, 22)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "تأييد و انتخاب"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ForeColor = System.Drawing.Color.Navy
        Me.btnCancel.Location = New System.Drawing.Point(605, 264)
        Me.btnCancel.MaskType = Component_Library.MaskButton.Type.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCancel.SchemeColor = Component_Library.MaskButton.Scheme.BNI
        Me.btnCancel.Size = New System.Drawing.Size(96, 22)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'grd
        '
        Me.grd.AlternatingBackColor = System.Drawing.Color.OldLace
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.BackColor = System.Drawing.Color.OldLace
        Me.grd.BackgroundColor = System.Drawing.Color.LightGray
        Me.grd.CaptionBackColor = System.Drawing.Color.OldLace
        Me.grd.CaptionForeColor = System.Drawing.Color.SaddleBrown
        Me.grd.ColumnResize = Component_Library.DataGridControl.ColumnRS.EnableNo
        Me.grd.DataMember = ""
        Me.grd.FlatMode = True
        Me.grd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.grd.GridLineColor = System.Drawing.Color.Tan
        Me.grd.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.grd.HeaderForeColor = System.Drawing.Color.White
        Me.grd.LinkColor = System.Drawing.Color.Navy
        Me.grd.Location = New System.Drawing.Point(7, 8)
        Me.grd.MoveWithEnter = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeaderWidth = 16
        Me.grd.SchemeColor = Component_Library.DataGridControl.Scheme.[Default]
        Me.grd.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.grd.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        Me.grd.SetColumnSize = Component_Library.DataGridControl.ColumnRS.Normal
        Me.grd.Size = New System.Drawing.Size(796, 248)
        Me.grd.TabIndex = 3
        Me.grd.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyleControl1})
        Me.grd.Tip = False
        '
        'DataGridTableStyleControl1
        '
        Me.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.DataGridTableStyleControl1.BackColor = System.Drawing.Color.OldLace
        Me.DataGridTableStyleControl1.DataGrid = Me.grd
        Me.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.SaddleBrown
        Me.DataGridTableStyleControl1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.GH_No, Me.GH_Date, Me.GH_Mab, Me.Gh_Shrh})
        Me.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal
        Me.DataGridTableStyleControl1.RowHeaderWidth = 16
        Me.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Black
        Me.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.Sienna
        Me.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.BlanchedAlmond
        '
        'GH_No
        '
        Me.GH_No.Format = ""
        Me.GH_No.FormatInfo = Nothing
        Me.GH_No.HeaderText = "شماره"
        Me.GH_No.MappingName = "GH_No"
        Me.GH_No.NullText = ""
        Me.GH_No.Width = 75
        '
        'GH_Date
        '
        Me.GH_Date.Format = ""
        Me.GH_Date.FormatInfo = Nothing
        Me.GH_Date.HeaderText = "تاريخ"
        Me.GH_Date.MappingName = "GH_Date"
        Me.GH_Date.NullText = ""
        Me.GH_Date.Width = 90
        '
        'GH_Mab
        '
        Me.GH_Mab.Format = ""
        Me.GH_Mab.FormatInfo = Nothing
        Me.GH_Mab.HeaderText = "مبلغ"
        Me.GH_Mab.MappingName = "GH_Mab"
        Me.GH_Mab.NullText = ""
        Me.GH_Mab.Width = 150
        '
        'Gh_Shrh
        '
        Me.Gh_Shrh.Format = ""
        Me.Gh_Shrh.FormatInfo = Nothing
        Me.Gh_Shrh.HeaderText = "شرح"
        Me.Gh_Shrh.MappingName = "GH_Shrh"
        Me.Gh_Shrh.NullText = ""
        Me.Gh_Shrh.Width = 440
        '
        'dlgCbnGhest
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(812, 296)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "xFont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = My.MySettings.Default.xFont
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCbnGhest"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "اطلاعات قبوض اقساطي"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#Region "Be A Divider"
    Friend WithEvents btnOK As Component_Library.MaskButton
    Friend WithEvents btnCancel As Component_Library.MaskButton
    Friend WithEvents grd As Component_Library.DataGridControl
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents GH_No As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents GH_Date As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents GH_Mab As Component_Library.DataGridRowSelectedColumnControl
    Friend WithEvents Gh_Shrh As Component_Library.DataGridRowSelectedColumnControl
#End Region

End Class
End Namespace
