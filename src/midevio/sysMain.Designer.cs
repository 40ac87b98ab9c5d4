using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using الماستعميرات;
using midevio;

namespace midevio
{
	public partial class sysMain : Form
	{
        public virtual ToolStripMenuItem حوالهانبارToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _حوالهانبارToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_حوالهانبارToolStripMenuItem != null)
                {
                    _حوالهانبارToolStripMenuItem.Click -= حوالهانبارToolStripMenuItem_Click_Click;
                }
                _حوالهانبارToolStripMenuItem = value;
                if (_حوالهانبارToolStripMenuItem != null)
                {
                    _حوالهانبارToolStripMenuItem.Click += حوالهانبارToolStripMenuItem_Click_Click;
                }
            }
        }

        public virtual ToolStripMenuItem فاکتورفروشToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _فاکتورفروشToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_فاکتورفروشToolStripMenuItem != null)
                {
                    _فاکتورفروشToolStripMenuItem.Click -= فاکتورفروشToolStripMenuItem_Click_Click;
                }
                _فاکتورفروشToolStripMenuItem = value;
                if (_فاکتورفروشToolStripMenuItem != null)
                {
                    _فاکتورفروشToolStripMenuItem.Click += فاکتورفروشToolStripMenuItem_Click_Click;
                }
            }
        }

        public virtual NotifyIcon NotifyIcon1
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _NotifyIcon1;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _NotifyIcon1 = value;
            }
        }

        internal virtual ContextMenuStrip ContextMenuStrip1
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ContextMenuStrip1;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ContextMenuStrip1 = value;
            }
        }

        internal virtual ToolStripMenuItem tmnLockSystem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _tmnLockSystem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_tmnLockSystem != null)
                {
                    _tmnLockSystem.Click -= tmnLockSystem_Click;
                }
                _tmnLockSystem = value;
                if (_tmnLockSystem != null)
                {
                    _tmnLockSystem.Click += tmnLockSystem_Click;
                }
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator2
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripSeparator2;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripSeparator2 = value;
            }
        }

        internal virtual ToolStripMenuItem tmnExit
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _tmnExit;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_tmnExit != null)
                {
                    _tmnExit.Click -= tmnExit_Click;
                }
                _tmnExit = value;
                if (_tmnExit != null)
                {
                    _tmnExit.Click += tmnExit_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem tmnAbout
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _tmnAbout;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_tmnAbout != null)
                {
                    _tmnAbout.Click -= tmnAbout_Click;
                }
                _tmnAbout = value;
                if (_tmnAbout != null)
                {
                    _tmnAbout.Click += tmnAbout_Click;
                }
            }
        }

        public virtual ToolStripMenuItem فاکتورارزیToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _فاکتورارزیToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_فاکتورارزیToolStripMenuItem != null)
                {
                    _فاکتورارزیToolStripMenuItem.Click -= فاکتورارزیToolStripMenuItem_Click;
                }
                _فاکتورارزیToolStripMenuItem = value;
                if (_فاکتورارزیToolStripMenuItem != null)
                {
                    _فاکتورارزیToolStripMenuItem.Click += فاکتورارزیToolStripMenuItem_Click;
                }
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator3
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripSeparator3;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripSeparator3 = value;
            }
        }

        internal virtual ToolStripButton btnHelp
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _btnHelp;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_btnHelp != null)
                {
                    _btnHelp.Click -= btnHelp_Click;
                }
                _btnHelp = value;
                if (_btnHelp != null)
                {
                    _btnHelp.Click += btnHelp_Click;
                }
            }
        }

        internal virtual ToolStripStatusLabel ToolStripStatusLabel12
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripStatusLabel12;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripStatusLabel12 = value;
            }
        }

        internal virtual ToolStripStatusLabel ToolStripStatusLabel13
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripStatusLabel13;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripStatusLabel13 = value;
            }
        }

        internal virtual ToolStripButton btnExcel
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _btnExcel;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_btnExcel != null)
                {
                    _btnExcel.Click -= btnExcel_Click;
                }
                _btnExcel = value;
                if (_btnExcel != null)
                {
                    _btnExcel.Click += btnExcel_Click;
                }
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator4
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripSeparator4;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripSeparator4 = value;
            }
        }

        internal virtual ToolStripMenuItem فاکتورفروشاستانداردToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _فاکتورفروشاستانداردToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_فاکتورفروشاستانداردToolStripMenuItem != null)
                {
                    _فاکتورفروشاستانداردToolStripMenuItem.Click -= فاکتورفروشاستانداردToolStripMenuItem_Click;
                }
                _فاکتورفروشاستانداردToolStripMenuItem = value;
                if (_فاکتورفروشاستانداردToolStripMenuItem != null)
                {
                    _فاکتورفروشاستانداردToolStripMenuItem.Click += فاکتورفروشاستانداردToolStripMenuItem_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem فاکتورفروشاستاندارد2ToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _فاکتورفروشاستاندارد2ToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_فاکتورفروشاستاندارد2ToolStripMenuItem != null)
                {
                    _فاکتورفروشاستاندارد2ToolStripMenuItem.Click -= فاکتورفروشاستاندارد2ToolStripMenuItem_Click;
                }
                _فاکتورفروشاستاندارد2ToolStripMenuItem = value;
                if (_فاکتورفروشاستاندارد2ToolStripMenuItem != null)
                {
                    _فاکتورفروشاستاندارد2ToolStripMenuItem.Click += فاکتورفروشاستاندارد2ToolStripMenuItem_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem فاکتور8سانتیاستانداردToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _فاکتور8سانتیاستانداردToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_فاکتور8سانتیاستانداردToolStripMenuItem != null)
                {
                    _فاکتور8سانتیاستانداردToolStripMenuItem.Click -= فاکتور8سانتیاستانداردToolStripMenuItem_Click;
                }
                _فاکتور8سانتیاستانداردToolStripMenuItem = value;
                if (_فاکتور8سانتیاستانداردToolStripMenuItem != null)
                {
                    _فاکتور8سانتیاستانداردToolStripMenuItem.Click += فاکتور8سانتیاستانداردToolStripMenuItem_Click;
                }
            }
        }

        public virtual ToolStripSplitButton btnPrint3
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _btnPrint3;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_btnPrint3 != null)
                {
                    _btnPrint3.Click -= btnPrint_Click;
                }
                _btnPrint3 = value;
                if (_btnPrint3 != null)
                {
                    _btnPrint3.Click += btnPrint_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem برگهToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _برگهToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_برگهToolStripMenuItem != null)
                {
                    _برگهToolStripMenuItem.Click -= برگهToolStripMenuItem_Click;
                }
                _برگهToolStripMenuItem = value;
                if (_برگهToolStripMenuItem != null)
                {
                    _برگهToolStripMenuItem.Click += برگهToolStripMenuItem_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem برگهبانکToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _برگهبانکToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_برگهبانکToolStripMenuItem != null)
                {
                    _برگهبانکToolStripMenuItem.Click -= برگهبانکToolStripMenuItem_Click;
                }
                _برگهبانکToolStripMenuItem = value;
                if (_برگهبانکToolStripMenuItem != null)
                {
                    _برگهبانکToolStripMenuItem.Click += برگهبانکToolStripMenuItem_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem چاپفاکتوروحوالهToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _چاپفاکتوروحوالهToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_چاپفاکتوروحوالهToolStripMenuItem != null)
                {
                    _چاپفاکتوروحوالهToolStripMenuItem.Click -= چاپفاکتوروحوالهToolStripMenuItem_Click;
                }
                _چاپفاکتوروحوالهToolStripMenuItem = value;
                if (_چاپفاکتوروحوالهToolStripMenuItem != null)
                {
                    _چاپفاکتوروحوالهToolStripMenuItem.Click += چاپفاکتوروحوالهToolStripMenuItem_Click;
                }
            }
        }

        internal virtual ToolStripStatusLabel ToolStripStatusLabel16
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripStatusLabel16;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripStatusLabel16 = value;
            }
        }

        internal virtual ToolStripStatusLabel ToolStripStatusLabel14
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripStatusLabel14;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripStatusLabel14 = value;
            }
        }

        internal virtual ToolStripStatusLabel ToolStripStatusLabelِDate
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripStatusLabelِDate;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripStatusLabelِDate = value;
            }
        }

        internal virtual ToolStripStatusLabel ToolStripStatusLabel15
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripStatusLabel15;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripStatusLabel15 = value;
            }
        }

        internal virtual ToolStripStatusLabel ToolStripStatusLabeltime
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _ToolStripStatusLabeltime;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _ToolStripStatusLabeltime = value;
            }
        }

        internal virtual Timer Timer3
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _Timer3;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_Timer3 != null)
                {
                    _Timer3.Tick -= Timer3_Tick;
                }
                _Timer3 = value;
                if (_Timer3 != null)
                {
                    _Timer3.Tick += Timer3_Tick;
                }
            }
        }

        internal virtual ToolStripMenuItem A5ToolStripMenuItem1
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _A5ToolStripMenuItem1;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_A5ToolStripMenuItem1 != null)
                {
                    _A5ToolStripMenuItem1.Click -= A5ToolStripMenuItem1_Click;
                }
                _A5ToolStripMenuItem1 = value;
                if (_A5ToolStripMenuItem1 != null)
                {
                    _A5ToolStripMenuItem1.Click += A5ToolStripMenuItem1_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem mnuExit
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _mnuExit;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_mnuExit != null)
                {
                    _mnuExit.Click -= mnuExit_Click;
                }
                _mnuExit = value;
                if (_mnuExit != null)
                {
                    _mnuExit.Click += mnuExit_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem mnuWindow
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _mnuWindow;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _mnuWindow = value;
            }
        }

        private سیستمی.sysSearchInSanads frmSearchSharh
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _frmSearchSharh;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if ((_frmSearchSharh != null))
                {
                    _frmSearchSharh.Closing -= MdiChild_Closing;
                }
                _frmSearchSharh = value;
                if ((_frmSearchSharh != null))
                {
                    _frmSearchSharh.Closing += MdiChild_Closing;
                }
            }
        }

        public virtual accSanad frmSanad
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _frmSanad;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_frmSanad != null)
                {
                    _frmSanad.Closing -= MdiChild_Closing;
                }
                _frmSanad = value;
                if (_frmSanad != null)
                {
                    _frmSanad.Closing += MdiChild_Closing;
                }
            }
        }

        public virtual strFactor frmFactor
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _frmFactor;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_frmFactor != null)
                {
                    _frmFactor.Closing -= MdiChild_Closing;
                }
                _frmFactor = value;
                if (_frmFactor != null)
                {
                    _frmFactor.Closing += MdiChild_Closing;
                }
            }
        }

        public virtual cbnDP frmD
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _frmD;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_frmD != null)
                {
                    _frmD.Closing -= MdiChild_Closing;
                }
                _frmD = value;
                if (_frmD != null)
                {
                    _frmD.Closing += MdiChild_Closing;
                }
            }
        }

        public virtual cbnDP frmP
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _frmP;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                if (_frmP != null)
                {
                    _frmP.Closing -= MdiChild_Closing;
                }
                _frmP = value;
                if (_frmP != null)
                {
                    _frmP.Closing += MdiChild_Closing;
                }
            }
        }

        public virtual cbnKhadamat frmKh
        {
            [MethodImpl(MethodImplOptions.NoInlining), DebuggerNonUserCode()]
            get
            {
                return _frmKh;
            }

            [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.Synchronized), DebuggerNonUserCode()]
            set
            {
                _frmKh = value;
            }
        }
    }
}
