using الماس;

namespace الماس
{
	public partial class sysMain : System.Windows.Forms.Form
	{
		internal virtual System.Data.DataView dvMenu {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _dvMenu; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _dvMenu = value; }
		}
		internal virtual System.Windows.Forms.ImageList ImgTreeView {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ImgTreeView; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ImgTreeView = value; }
		}
		public virtual System.Windows.Forms.Splitter Splitter1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _Splitter1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _Splitter1 = value; }
		}
		internal virtual Component_Library.TreeViewControl TreeView {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _TreeView; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _TreeView_DoubleClick = new System.EventHandler(TreeView_DoubleClick);
				System.Windows.Forms.KeyEventHandler _TreeView_KeyDown = new System.Windows.Forms.KeyEventHandler(TreeView_KeyDown);
				if (_TreeView != null) {
					_TreeView.DoubleClick -= _TreeView_DoubleClick;
					_TreeView.KeyDown -= _TreeView_KeyDown;
				}
				_TreeView = value;
				if (_TreeView != null) {
					_TreeView.DoubleClick += _TreeView_DoubleClick;
					_TreeView.KeyDown += _TreeView_KeyDown;
				}
			}
		}
		public virtual System.Windows.Forms.Panel pnlOpend {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _pnlOpend; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _pnlOpend = value; }
		}
		public virtual System.Windows.Forms.Panel pnlColsed {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _pnlColsed; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _pnlColsed = value; }
		}
		internal virtual System.Windows.Forms.PictureBox PictureBox2 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _PictureBox2; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _PictureBox2_Click = new System.EventHandler(PictureBox1_Click);
				if (_PictureBox2 != null) {
					_PictureBox2.Click -= _PictureBox2_Click;
				}
				_PictureBox2 = value;
				if (_PictureBox2 != null) {
					_PictureBox2.Click += _PictureBox2_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.PictureBox PictureBox1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _PictureBox1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _PictureBox1_Click = new System.EventHandler(PictureBox1_Click);
				if (_PictureBox1 != null) {
					_PictureBox1.Click -= _PictureBox1_Click;
				}
				_PictureBox1 = value;
				if (_PictureBox1 != null) {
					_PictureBox1.Click += _PictureBox1_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.StatusStrip StatusStrip1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _StatusStrip1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _StatusStrip1 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel1 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel2 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel2; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel2 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel3 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel3; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel3 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel4 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel4; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel4 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel5 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel5; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel5 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel6 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel6; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel6 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel7 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel7; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel7 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel8 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel8; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel8 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel9 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel9; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel9 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel10 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel10; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel10 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel11 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripStatusLabel11; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripStatusLabel11 = value; }
		}
		internal virtual System.Windows.Forms.Timer Timer1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _Timer1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _Timer1_Tick = new System.EventHandler(Timer1_Tick);
				if (_Timer1 != null) {
					_Timer1.Tick -= _Timer1_Tick;
				}
				_Timer1 = value;
				if (_Timer1 != null) {
					_Timer1.Tick += _Timer1_Tick;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripProgressBar ToolStripProgressBar1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripProgressBar1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripProgressBar1 = value; }
		}
		internal virtual System.Windows.Forms.Timer Timer2 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _Timer2; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _Timer2_Tick = new System.EventHandler(Timer2_Tick);
				if (_Timer2 != null) {
					_Timer2.Tick -= _Timer2_Tick;
				}
				_Timer2 = value;
				if (_Timer2 != null) {
					_Timer2.Tick += _Timer2_Tick;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStrip ToolStrip1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStrip1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.Windows.Forms.ToolStripItemClickedEventHandler _ToolStrip1_ItemClicked = new System.Windows.Forms.ToolStripItemClickedEventHandler(ToolStrip1_ItemClicked);
				if (_ToolStrip1 != null) {
					_ToolStrip1.ItemClicked -= _ToolStrip1_ItemClicked;
				}
				_ToolStrip1 = value;
				if (_ToolStrip1 != null) {
					_ToolStrip1.ItemClicked += _ToolStrip1_ItemClicked;
				}
			}
		}
		internal virtual System.Windows.Forms.MenuStrip MenuStrip1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _MenuStrip1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.Windows.Forms.ToolStripItemClickedEventHandler _MenuStrip1_ItemClicked = new System.Windows.Forms.ToolStripItemClickedEventHandler(MenuStrip1_ItemClicked);
				if (_MenuStrip1 != null) {
					_MenuStrip1.ItemClicked -= _MenuStrip1_ItemClicked;
				}
				_MenuStrip1 = value;
				if (_MenuStrip1 != null) {
					_MenuStrip1.ItemClicked += _MenuStrip1_ItemClicked;
				}
			}
		}
		internal virtual System.Windows.Forms.PictureBox picFentedor {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _picFentedor; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _picFentedor_Click = new System.EventHandler(PictureBox3_Click);
				if (_picFentedor != null) {
					_picFentedor.Click -= _picFentedor_Click;
				}
				_picFentedor = value;
				if (_picFentedor != null) {
					_picFentedor.Click += _picFentedor_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripButton tsb0 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _tsb0; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _tsb0_Click = new System.EventHandler(tsb_Click);
				if (_tsb0 != null) {
					_tsb0.Click -= _tsb0_Click;
				}
				_tsb0 = value;
				if (_tsb0 != null) {
					_tsb0.Click += _tsb0_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripButton tsb1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _tsb1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _tsb1_Click = new System.EventHandler(tsb_Click);
				if (_tsb1 != null) {
					_tsb1.Click -= _tsb1_Click;
				}
				_tsb1 = value;
				if (_tsb1 != null) {
					_tsb1.Click += _tsb1_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripButton tsb2 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _tsb2; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _tsb2_Click = new System.EventHandler(tsb_Click);
				if (_tsb2 != null) {
					_tsb2.Click -= _tsb2_Click;
				}
				_tsb2 = value;
				if (_tsb2 != null) {
					_tsb2.Click += _tsb2_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripButton tsb3 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _tsb3; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _tsb3_Click = new System.EventHandler(tsb_Click);
				if (_tsb3 != null) {
					_tsb3.Click -= _tsb3_Click;
				}
				_tsb3 = value;
				if (_tsb3 != null) {
					_tsb3.Click += _tsb3_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripButton tsb4 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _tsb4; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _tsb4_Click = new System.EventHandler(tsb_Click);
				if (_tsb4 != null) {
					_tsb4.Click -= _tsb4_Click;
				}
				_tsb4 = value;
				if (_tsb4 != null) {
					_tsb4.Click += _tsb4_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripButton tsb5 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _tsb5; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _tsb5_Click = new System.EventHandler(tsb_Click);
				if (_tsb5 != null) {
					_tsb5.Click -= _tsb5_Click;
				}
				_tsb5 = value;
				if (_tsb5 != null) {
					_tsb5.Click += _tsb5_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripButton tsb6 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _tsb6; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _tsb6_Click = new System.EventHandler(tsb_Click);
				if (_tsb6 != null) {
					_tsb6.Click -= _tsb6_Click;
				}
				_tsb6 = value;
				if (_tsb6 != null) {
					_tsb6.Click += _tsb6_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripButton tsb7 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _tsb7; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _tsb7_Click = new System.EventHandler(tsb_Click);
				if (_tsb7 != null) {
					_tsb7.Click -= _tsb7_Click;
				}
				_tsb7 = value;
				if (_tsb7 != null) {
					_tsb7.Click += _tsb7_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolTip ToolTip1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolTip1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolTip1 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripSeparator toolStripSeparator {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _toolStripSeparator; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _toolStripSeparator = value; }
		}
		internal virtual System.Windows.Forms.ToolStripButton btnPrint {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _btnPrint; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _btnPrint_Click = new System.EventHandler(btnPrint_Click);
				if (_btnPrint != null) {
					_btnPrint.Click -= _btnPrint_Click;
				}
				_btnPrint = value;
				if (_btnPrint != null) {
					_btnPrint.Click += _btnPrint_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripButton btnClose {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _btnClose; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _btnClose_Click = new System.EventHandler(tsbClose_Click);
				if (_btnClose != null) {
					_btnClose.Click -= _btnClose_Click;
				}
				_btnClose = value;
				if (_btnClose != null) {
					_btnClose.Click += _btnClose_Click;
				}
			}
		}
		internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator1 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _ToolStripSeparator1; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set { _ToolStripSeparator1 = value; }
		}
		internal virtual System.Windows.Forms.ToolStripButton btnRefresh {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _btnRefresh; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _btnRefresh_Click = new System.EventHandler(btnRefresh_Click);
				if (_btnRefresh != null) {
					_btnRefresh.Click -= _btnRefresh_Click;
				}
				_btnRefresh = value;
				if (_btnRefresh != null) {
					_btnRefresh.Click += _btnRefresh_Click;
				}
			}
		}
		public virtual System.Windows.Forms.ToolStripSplitButton btnPrint2 {
			[System.Diagnostics.DebuggerStepThrough()]
			get { return _btnPrint2; }
			[System.Diagnostics.DebuggerStepThrough()]
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				System.EventHandler _btnPrint2_Click = new System.EventHandler(btnPrint_Click);
				if (_btnPrint2 != null) {
					_btnPrint2.Click -= _btnPrint2_Click;
				}
				_btnPrint2 = value;
				if (_btnPrint2 != null) {
					_btnPrint2.Click += _btnPrint2_Click;
				}
			}
		}
	}
}
