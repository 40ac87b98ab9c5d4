/*
 * Builds the period turnover form for a person: filter inputs for person, warehouse, center,
 * voucher kind and date range, a read-only grid of per-account debit, credit and balance, three
 * total labels, and a run button. Most controls are exposed through properties whose setters take
 * the event handlers off the previous instance and put them on the new one, so assigning a control
 * in InitializeComponent is what connects it to the lookup, focus and loading logic. The three
 * dlgAccMenuCode properties work the same way: each DropDown handler assigns a fresh picker
 * dialog, and that assignment hooks the Closed handler that copies the chosen code and title back
 * into the form.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Class_Library;
using Component_Library;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace الماس
{
	[DesignerGenerated()]
	public partial class misTarazPrsn : clsForm
	{
		//Form overrides dispose to clean up the component list.
		protected override void Dispose(bool disposing)
		{
			// The container is only created inside InitializeComponent, so it can still be null
			// here; it is disposed only on the disposing path, never from finalization.
			if ((disposing) && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.txtDateTo = new Component_Library.PopupComboBox();
			this.cmbKindSanad = new Component_Library.CustomComboBox();
			this.Label5 = new System.Windows.Forms.Label();
			this.cmbMarkaz = new Component_Library.PopupComboBox();
			this.Label6 = new System.Windows.Forms.Label();
			this.txtDateFrom = new Component_Library.PopupComboBox();
			this.Label1 = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this.Label4 = new System.Windows.Forms.Label();
			this.Label3 = new System.Windows.Forms.Label();
			this.txtMarkaz = new System.Windows.Forms.Label();
			this.txtPrsn = new System.Windows.Forms.Label();
			this.cmbPrsn = new Component_Library.PopupComboBox();
			this.txtAnbar = new System.Windows.Forms.Label();
			this.cmbAnbar = new Component_Library.PopupComboBox();
			this.grdCbtPrsn = new Component_Library.DataGridControl();
			this.DataGridTableStyleControl1 = new Component_Library.DataGridTableStyleControl();
			this.colRadif = new Component_Library.DataGridRowSelectedColumnControl();
			this.colCode = new Component_Library.DataGridRowSelectedColumnControl();
			this.colName = new Component_Library.DataGridRowSelectedColumnControl();
			this.colBed = new Component_Library.DataGridRowSelectedColumnControl();
			this.colBes = new Component_Library.DataGridRowSelectedColumnControl();
			this.colMande = new Component_Library.DataGridRowSelectedColumnControl();
			this.colIsBed = new Component_Library.DataGridRowSelectedColumnControl();
			this.pnlHsb = new System.Windows.Forms.GroupBox();
			this.TableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
			this.Panel1 = new System.Windows.Forms.Panel();
			this.Label7 = new System.Windows.Forms.Label();
			this.lblBed = new System.Windows.Forms.Label();
			this.Panel2 = new System.Windows.Forms.Panel();
			this.lblBes = new System.Windows.Forms.Label();
			this.Label8 = new System.Windows.Forms.Label();
			this.Panel3 = new System.Windows.Forms.Panel();
			this.Label9 = new System.Windows.Forms.Label();
			this.txtMande = new System.Windows.Forms.Label();
			this.btnOK = new Component_Library.MaskButton();
			this.lblTitle = new Component_Library.CustomLabel();
			this.GroupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.grdCbtPrsn).BeginInit();
			this.pnlHsb.SuspendLayout();
			this.TableLayoutPanel1.SuspendLayout();
			this.Panel1.SuspendLayout();
			this.Panel2.SuspendLayout();
			this.Panel3.SuspendLayout();
			this.SuspendLayout();
			// 
			// GroupBox1
			// 
			this.GroupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right));
			this.GroupBox1.Controls.Add(this.txtDateTo);
			this.GroupBox1.Controls.Add(this.cmbKindSanad);
			this.GroupBox1.Controls.Add(this.Label5);
			this.GroupBox1.Controls.Add(this.cmbMarkaz);
			this.GroupBox1.Controls.Add(this.Label6);
			this.GroupBox1.Controls.Add(this.txtDateFrom);
			this.GroupBox1.Controls.Add(this.Label1);
			this.GroupBox1.Controls.Add(this.Label2);
			this.GroupBox1.Controls.Add(this.Label4);
			this.GroupBox1.Controls.Add(this.Label3);
			this.GroupBox1.Controls.Add(this.txtMarkaz);
			this.GroupBox1.Controls.Add(this.txtPrsn);
			this.GroupBox1.Controls.Add(this.cmbPrsn);
			this.GroupBox1.Controls.Add(this.txtAnbar);
			this.GroupBox1.Controls.Add(this.cmbAnbar);
			this.GroupBox1.Location = new System.Drawing.Point(10, 33);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(681, 101);
			this.GroupBox1.TabIndex = 0;
			this.GroupBox1.TabStop = false;
			// 
			// txtDateTo
			// 
			this.txtDateTo.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatOrange;
			this.txtDateTo.Location = new System.Drawing.Point(12, 70);
			this.txtDateTo.MaskType = Component_Library.MaskTextBox.Type.LongDate;
			this.txtDateTo.MaxLength = 6;
			this.txtDateTo.MoveWithEnter = false;
			this.txtDateTo.Name = "txtDateTo";
			this.txtDateTo.ReadOnly = false;
			this.txtDateTo.Size = new System.Drawing.Size(110, 29);
			this.txtDateTo.TabIndex = 5;
			// 
			// cmbKindSanad
			// 
			this.cmbKindSanad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.cmbKindSanad.FlatComboStyle = Component_Library.CustomComboBox.styles.FlatOrange;
			this.cmbKindSanad.FormattingEnabled = true;
			this.cmbKindSanad.Items.AddRange(new object[] {
			"عادی و تعدیلی",
			"عادی",
			"تعدیلی"});
			this.cmbKindSanad.Location = new System.Drawing.Point(12, 15);
			this.cmbKindSanad.Name = "cmbKindSanad";
			this.cmbKindSanad.Size = new System.Drawing.Size(146, 28);
			this.cmbKindSanad.TabIndex = 3;
			// 
			// Label5
			// 
			this.Label5.AutoSize = true;
			this.Label5.ForeColor = System.Drawing.Color.Black;
			this.Label5.Location = new System.Drawing.Point(128, 73);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(20, 20);
			this.Label5.TabIndex = 19;
			this.Label5.Text = "تـا";
			// 
			// cmbMarkaz
			// 
			this.cmbMarkaz.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.cmbMarkaz.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatOrange;
			this.cmbMarkaz.Location = new System.Drawing.Point(519, 72);
			this.cmbMarkaz.MaskType = Component_Library.MaskTextBox.Type.Digit;
			this.cmbMarkaz.MaxLength = 6;
			this.cmbMarkaz.MoveWithEnter = false;
			this.cmbMarkaz.Name = "cmbMarkaz";
			this.cmbMarkaz.ReadOnly = false;
			this.cmbMarkaz.Size = new System.Drawing.Size(91, 29);
			this.cmbMarkaz.TabIndex = 2;
			// 
			// Label6
			// 
			this.Label6.AutoSize = true;
			this.Label6.Location = new System.Drawing.Point(162, 19);
			this.Label6.Name = "Label6";
			this.Label6.Size = new System.Drawing.Size(53, 20);
			this.Label6.TabIndex = 20;
			this.Label6.Text = "نوع سند";
			// 
			// txtDateFrom
			// 
			this.txtDateFrom.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatOrange;
			this.txtDateFrom.Location = new System.Drawing.Point(12, 41);
			this.txtDateFrom.MaskType = Component_Library.MaskTextBox.Type.LongDate;
			this.txtDateFrom.MaxLength = 6;
			this.txtDateFrom.MoveWithEnter = false;
			this.txtDateFrom.Name = "txtDateFrom";
			this.txtDateFrom.ReadOnly = false;
			this.txtDateFrom.Size = new System.Drawing.Size(110, 29);
			this.txtDateFrom.TabIndex = 4;
			// 
			// Label1
			// 
			this.Label1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.Label1.AutoSize = true;
			this.Label1.Location = new System.Drawing.Point(616, 23);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(43, 20);
			this.Label1.TabIndex = 3;
			this.Label1.Text = "شخص";
			// 
			// Label2
			// 
			this.Label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.Label2.AutoSize = true;
			this.Label2.Location = new System.Drawing.Point(616, 48);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(30, 20);
			this.Label2.TabIndex = 4;
			this.Label2.Text = "انبار";
			// 
			// Label4
			// 
			this.Label4.AutoSize = true;
			this.Label4.ForeColor = System.Drawing.Color.Black;
			this.Label4.Location = new System.Drawing.Point(128, 48);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(48, 20);
			this.Label4.TabIndex = 18;
			this.Label4.Text = "تا تاریخ";
			// 
			// Label3
			// 
			this.Label3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.Label3.AutoSize = true;
			this.Label3.Location = new System.Drawing.Point(615, 77);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(33, 20);
			this.Label3.TabIndex = 5;
			this.Label3.Text = "مرکز";
			// 
			// txtMarkaz
			// 
			this.txtMarkaz.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.txtMarkaz.BackColor = System.Drawing.Color.FloralWhite;
			this.txtMarkaz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.txtMarkaz.Enabled = false;
			this.txtMarkaz.Location = new System.Drawing.Point(280, 72);
			this.txtMarkaz.Name = "txtMarkaz";
			this.txtMarkaz.Size = new System.Drawing.Size(236, 21);
			this.txtMarkaz.TabIndex = 11;
			this.txtMarkaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// txtPrsn
			// 
			this.txtPrsn.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.txtPrsn.BackColor = System.Drawing.Color.FloralWhite;
			this.txtPrsn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.txtPrsn.Enabled = false;
			this.txtPrsn.Location = new System.Drawing.Point(280, 19);
			this.txtPrsn.Name = "txtPrsn";
			this.txtPrsn.Size = new System.Drawing.Size(236, 21);
			this.txtPrsn.TabIndex = 7;
			this.txtPrsn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// cmbPrsn
			// 
			this.cmbPrsn.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.cmbPrsn.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatOrange;
			this.cmbPrsn.Location = new System.Drawing.Point(519, 18);
			this.cmbPrsn.MaskType = Component_Library.MaskTextBox.Type.Digit;
			this.cmbPrsn.MaxLength = 6;
			this.cmbPrsn.MoveWithEnter = false;
			this.cmbPrsn.Name = "cmbPrsn";
			this.cmbPrsn.ReadOnly = false;
			this.cmbPrsn.Size = new System.Drawing.Size(91, 29);
			this.cmbPrsn.TabIndex = 0;
			// 
			// txtAnbar
			// 
			this.txtAnbar.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.txtAnbar.BackColor = System.Drawing.Color.FloralWhite;
			this.txtAnbar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.txtAnbar.Enabled = false;
			this.txtAnbar.Location = new System.Drawing.Point(280, 45);
			this.txtAnbar.Name = "txtAnbar";
			this.txtAnbar.Size = new System.Drawing.Size(236, 21);
			this.txtAnbar.TabIndex = 9;
			this.txtAnbar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// cmbAnbar
			// 
			this.cmbAnbar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.cmbAnbar.FlatComboStyle = Component_Library.PopupComboBox.styles.FlatOrange;
			this.cmbAnbar.Location = new System.Drawing.Point(519, 44);
			this.cmbAnbar.MaskType = Component_Library.MaskTextBox.Type.Digit;
			this.cmbAnbar.MaxLength = 6;
			this.cmbAnbar.MoveWithEnter = false;
			this.cmbAnbar.Name = "cmbAnbar";
			this.cmbAnbar.ReadOnly = false;
			this.cmbAnbar.Size = new System.Drawing.Size(91, 29);
			this.cmbAnbar.TabIndex = 1;
			// 
			// grdCbtPrsn
			// 
			this.grdCbtPrsn.AlternatingBackColor = System.Drawing.Color.OldLace;
			this.grdCbtPrsn.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
			| System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			this.grdCbtPrsn.BackColor = System.Drawing.Color.LemonChiffon;
			this.grdCbtPrsn.BackgroundColor = System.Drawing.Color.LightGray;
			this.grdCbtPrsn.CaptionBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(204)))), ((int)(((byte)(1)))));
			this.grdCbtPrsn.CaptionForeColor = System.Drawing.Color.OldLace;
			this.grdCbtPrsn.CaptionText = "نمایش گردش - شخص در یک دوره";
			this.grdCbtPrsn.ColumnResize = 2;
			this.grdCbtPrsn.DataMember = "";
			this.grdCbtPrsn.FlatMode = true;
			this.grdCbtPrsn.ForeColor = System.Drawing.Color.SaddleBrown;
			this.grdCbtPrsn.GridLineColor = System.Drawing.Color.Khaki;
			this.grdCbtPrsn.HeaderBackColor = System.Drawing.Color.Sienna;
			this.grdCbtPrsn.HeaderForeColor = System.Drawing.Color.PapayaWhip;
			this.grdCbtPrsn.LinkColor = System.Drawing.Color.Teal;
			this.grdCbtPrsn.Location = new System.Drawing.Point(8, 139);
			this.grdCbtPrsn.MoveWithEnter = true;
			this.grdCbtPrsn.Name = "grdCbtPrsn";
			this.grdCbtPrsn.RowHeaderWidth = 16;
			this.grdCbtPrsn.SchemeColor = Component_Library.DataGridControl.Scheme.Orange;
			this.grdCbtPrsn.SelectionBackColor = System.Drawing.Color.Orange;
			this.grdCbtPrsn.SelectionForeColor = System.Drawing.Color.BlanchedAlmond;
			this.grdCbtPrsn.SetColumnSize = 0;
			this.grdCbtPrsn.Size = new System.Drawing.Size(685, 231);
			this.grdCbtPrsn.TabIndex = 2;
			this.grdCbtPrsn.TableStyles.AddRange(new System.Windows.Forms.DataGridTableStyle[] {
			this.DataGridTableStyleControl1});
			this.grdCbtPrsn.Tip = false;
			// 
			// DataGridTableStyleControl1
			// 
			this.DataGridTableStyleControl1.AlternatingBackColor = System.Drawing.Color.OldLace;
			this.DataGridTableStyleControl1.BackColor = System.Drawing.Color.LemonChiffon;
			this.DataGridTableStyleControl1.DataGrid = this.grdCbtPrsn;
			this.DataGridTableStyleControl1.ForeColor = System.Drawing.Color.SaddleBrown;
			this.DataGridTableStyleControl1.GridColumnStyles.AddRange(new System.Windows.Forms.DataGridColumnStyle[] {
			this.colRadif,
			this.colCode,
			this.colName,
			this.colBed,
			this.colBes,
			this.colMande,
			this.colIsBed});
			this.DataGridTableStyleControl1.GridLineColor = System.Drawing.Color.Khaki;
			this.DataGridTableStyleControl1.HeaderBackColor = System.Drawing.Color.Sienna;
			this.DataGridTableStyleControl1.HeaderForeColor = System.Drawing.Color.PapayaWhip;
			this.DataGridTableStyleControl1.LinkColor = System.Drawing.Color.Teal;
			this.DataGridTableStyleControl1.RowHeaderWidth = 16;
			this.DataGridTableStyleControl1.SchemeColor = Component_Library.DataGridTableStyleControl.Scheme.Orange;
			this.DataGridTableStyleControl1.SelectionBackColor = System.Drawing.Color.Orange;
			this.DataGridTableStyleControl1.SelectionForeColor = System.Drawing.Color.BlanchedAlmond;
			// 
			// colRadif
			// 
			this.colRadif.Format = "";
			this.colRadif.FormatInfo = null;
			this.colRadif.HeaderText = "شـ ";
			this.colRadif.MappingName = "ردیف";
			this.colRadif.NullText = "";
			this.colRadif.ReadOnly = true;
			this.colRadif.Width = 50;
			// 
			// colCode
			// 
			this.colCode.Format = "";
			this.colCode.FormatInfo = null;
			this.colCode.HeaderText = "کد شخص";
			this.colCode.MappingName = "کاربر";
			this.colCode.NullText = "";
			this.colCode.ReadOnly = true;
			this.colCode.Width = 75;
			// 
			// colName
			// 
			this.colName.Format = "";
			this.colName.FormatInfo = null;
			this.colName.HeaderText = "شخص";
			this.colName.MappingName = "حساب";
			this.colName.NullText = "";
			this.colName.ReadOnly = true;
			this.colName.Width = 58;
			// 
			// colBed
			// 
			this.colBed.Format = "";
			this.colBed.FormatInfo = null;
			this.colBed.HeaderText = "بدهکار";
			this.colBed.MappingName = "بدهکار";
			this.colBed.NullText = "";
			this.colBed.ReadOnly = true;
			this.colBed.Width = 130;
			// 
			// colBes
			// 
			this.colBes.Format = "";
			this.colBes.FormatInfo = null;
			this.colBes.HeaderText = "بس تار";
			this.colBes.MappingName = "بستانکار";
			this.colBes.NullText = "";
			this.colBes.ReadOnly = true;
			this.colBes.Width = 130;
			// 
			// colMande
			// 
			this.colMande.Format = "";
			this.colMande.FormatInfo = null;
			this.colMande.HeaderText = "مانده";
			this.colMande.MappingName = "مانده";
			this.colMande.NullText = "";
			this.colMande.ReadOnly = true;
			this.colMande.Width = 130;
			// 
			// colIsBed
			// 
			this.colIsBed.Format = "";
			this.colIsBed.FormatInfo = null;
			this.colIsBed.HeaderText = "آیتم بند";
			this.colIsBed.MappingName = "بسند";
			this.colIsBed.NullText = "";
			this.colIsBed.Width = 75;
			// 
			// pnlHsb
			// 
			this.pnlHsb.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.pnlHsb.Controls.Add(this.TableLayoutPanel1);
			this.pnlHsb.Location = new System.Drawing.Point(6, 369);
			this.pnlHsb.Name = "pnlHsb";
			this.pnlHsb.Size = new System.Drawing.Size(686, 48);
			this.pnlHsb.TabIndex = 3;
			this.pnlHsb.TabStop = false;
			// 
			// TableLayoutPanel1
			// 
			this.TableLayoutPanel1.ColumnCount = 3;
			this.TableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
			this.TableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
			this.TableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
			this.TableLayoutPanel1.Controls.Add(this.Panel1, 0, 0);
			this.TableLayoutPanel1.Controls.Add(this.Panel2, 1, 0);
			this.TableLayoutPanel1.Controls.Add(this.Panel3, 2, 0);
			this.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.TableLayoutPanel1.Location = new System.Drawing.Point(3, 23);
			this.TableLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
			this.TableLayoutPanel1.Name = "TableLayoutPanel1";
			this.TableLayoutPanel1.RowCount = 1;
			this.TableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
			this.TableLayoutPanel1.Size = new System.Drawing.Size(680, 22);
			this.TableLayoutPanel1.TabIndex = 6;
			// 
			// Panel1
			// 
			this.Panel1.Controls.Add(this.Label7);
			this.Panel1.Controls.Add(this.lblBed);
			this.Panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Panel1.Location = new System.Drawing.Point(454, 0);
			this.Panel1.Margin = new System.Windows.Forms.Padding(0);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new System.Drawing.Size(226, 22);
			this.Panel1.TabIndex = 0;
			// 
			// Label7
			// 
			this.Label7.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.Label7.AutoSize = true;
			this.Label7.Location = new System.Drawing.Point(132, 3);
			this.Label7.Name = "Label7";
			this.Label7.Size = new System.Drawing.Size(75, 20);
			this.Label7.TabIndex = 79;
			this.Label7.Text = "مجموع بد:";
			this.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// lblBed
			// 
			this.lblBed.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.lblBed.BackColor = System.Drawing.Color.FloralWhite;
			this.lblBed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblBed.ForeColor = System.Drawing.Color.Red;
			this.lblBed.Location = new System.Drawing.Point(-4, 3);
			this.lblBed.Name = "lblBed";
			this.lblBed.Size = new System.Drawing.Size(133, 21);
			this.lblBed.TabIndex = 76;
			this.lblBed.Text = "0";
			this.lblBed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// Panel2
			// 
			this.Panel2.Controls.Add(this.lblBes);
			this.Panel2.Controls.Add(this.Label8);
			this.Panel2.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Panel2.Location = new System.Drawing.Point(228, 0);
			this.Panel2.Margin = new System.Windows.Forms.Padding(0);
			this.Panel2.Name = "Panel2";
			this.Panel2.Size = new System.Drawing.Size(226, 22);
			this.Panel2.TabIndex = 1;
			// 
			// lblBes
			// 
			this.lblBes.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.lblBes.BackColor = System.Drawing.Color.FloralWhite;
			this.lblBes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblBes.ForeColor = System.Drawing.Color.Red;
			this.lblBes.Location = new System.Drawing.Point(-18, 3);
			this.lblBes.Name = "lblBes";
			this.lblBes.Size = new System.Drawing.Size(129, 21);
			this.lblBes.TabIndex = 75;
			this.lblBes.Text = "0";
			this.lblBes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// Label8
			// 
			this.Label8.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.Label8.AutoSize = true;
			this.Label8.Location = new System.Drawing.Point(114, 4);
			this.Label8.Name = "Label8";
			this.Label8.Size = new System.Drawing.Size(82, 20);
			this.Label8.TabIndex = 78;
			this.Label8.Text = "مجموع بس:";
			this.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// Panel3
			// 
			this.Panel3.Controls.Add(this.Label9);
			this.Panel3.Controls.Add(this.txtMande);
			this.Panel3.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Panel3.Location = new System.Drawing.Point(0, 0);
			this.Panel3.Margin = new System.Windows.Forms.Padding(0);
			this.Panel3.Name = "Panel3";
			this.Panel3.Size = new System.Drawing.Size(228, 22);
			this.Panel3.TabIndex = 2;
			// 
			// Label9
			// 
			this.Label9.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.Label9.AutoSize = true;
			this.Label9.Location = new System.Drawing.Point(129, 4);
			this.Label9.Name = "Label9";
			this.Label9.Size = new System.Drawing.Size(67, 20);
			this.Label9.TabIndex = 77;
			this.Label9.Text = "مجموع مانده:";
			this.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// txtMande
			// 
			this.txtMande.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.txtMande.BackColor = System.Drawing.Color.FloralWhite;
			this.txtMande.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.txtMande.ForeColor = System.Drawing.Color.Red;
			this.txtMande.Location = new System.Drawing.Point(2, 3);
			this.txtMande.Name = "txtMande";
			this.txtMande.Size = new System.Drawing.Size(121, 21);
			this.txtMande.TabIndex = 74;
			this.txtMande.Text = "0";
			this.txtMande.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// btnOK
			// 
			this.btnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnOK.BackColor = System.Drawing.Color.Moccasin;
			this.btnOK.ForeColor = System.Drawing.Color.SaddleBrown;
			this.btnOK.Location = new System.Drawing.Point(490, 424);
			this.btnOK.MaskType = Component_Library.MaskButton.Type.None;
			this.btnOK.Name = "btnOK";
			this.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.btnOK.SchemeColor = Component_Library.MaskButton.Scheme.Orange;
			this.btnOK.Size = new System.Drawing.Size(200, 26);
			this.btnOK.TabIndex = 4;
			this.btnOK.Text = "اجرای عملیات";
			this.btnOK.UseVisualStyleBackColor = false;
			// 
			// lblTitle
			// 
			this.lblTitle.Color1 = System.Drawing.Color.Transparent;
			this.lblTitle.Color2 = System.Drawing.Color.FromArgb(((int)(((byte)(234)))), ((int)(((byte)(179)))), ((int)(((byte)(64)))));
			this.lblTitle.DataBindings.Add(new System.Windows.Forms.Binding("Font", global::الماس.My.MySettings.Default, "tFont", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.lblTitle.DataBindings.Add(new System.Windows.Forms.Binding("TextAlign", global::الماس.My.MySettings.Default, "tAlign", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.lblTitle.DataBindings.Add(new System.Windows.Forms.Binding("Size", global::الماس.My.MySettings.Default, "tSize", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.lblTitle.Dock = System.Windows.Forms.DockStyle.Top;
			this.lblTitle.Effect = Component_Library.CustomLabel.Effect3D.Carved01;
			this.lblTitle.Font = global::الماس.My.MySettings.Default.tFont;
			this.lblTitle.ForeColor = System.Drawing.Color.FloralWhite;
			this.lblTitle.LinearGradient = Component_Library.CustomLabel.LinearGradients.ForwardDiagonal;
			this.lblTitle.Location = new System.Drawing.Point(0, 0);
			this.lblTitle.Name = "lblTitle";
			this.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.lblTitle.Shadow = System.Drawing.Color.SaddleBrown;
			this.lblTitle.Size = global::الماس.My.MySettings.Default.tSize;
			this.lblTitle.TabIndex = 5;
			this.lblTitle.Text = "نمایش گردش - شخص در یک دوره";
			this.lblTitle.TextAlign = global::الماس.My.MySettings.Default.tAlign;
			// 
			// misTarazPrsn
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
			this.ClientSize = new System.Drawing.Size(699, 454);
			this.Controls.Add(this.grdCbtPrsn);
			this.Controls.Add(this.lblTitle);
			this.Controls.Add(this.btnOK);
			this.Controls.Add(this.pnlHsb);
			this.Controls.Add(this.GroupBox1);
			this.DataBindings.Add(new System.Windows.Forms.Binding("Size", global::الماس.My.MySettings.Default, "tFont", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
			this.Font = global::الماس.My.MySettings.Default.xFont;
			this.KeyPreview = true;
			this.Name = "misTarazPrsn";
			this.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "نمایش گردش - شخص در یک دوره";
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.grdCbtPrsn).EndInit();
			this.pnlHsb.ResumeLayout(false);
			this.TableLayoutPanel1.ResumeLayout(false);
			this.Panel1.ResumeLayout(false);
			this.Panel1.PerformLayout();
			this.Panel2.ResumeLayout(false);
			this.Panel2.PerformLayout();
			this.Panel3.ResumeLayout(false);
			this.Panel3.PerformLayout();
			this.ResumeLayout(false);
		}
		internal virtual GroupBox GroupBox1 { get; set; }
		internal virtual Label Label1 { get; set; }
		internal virtual Label Label3 { get; set; }
		internal virtual Label Label2 { get; set; }
		private PopupComboBox _cmbPrsn;
		/// <summary>
		/// The handlers are kept in locals so the same delegates are removed from the old control
		/// and added to the new one; without the removal, a replaced control would keep calling
		/// into this form.
		/// </summary>
		internal virtual PopupComboBox cmbPrsn
		{
			get
			{
				return _cmbPrsn;
			}
			set
			{
				// Delegates made from the same instance method compare equal, so this -= removes
				// the exact handler added by an earlier assignment.
				PopupComboBox.DropDownEventHandler obj0 = txtCode_DropDown;
				EventHandler obj1 = txtCode_Leave;
				if (_cmbPrsn != null)
				{
					_cmbPrsn.DropDown -= obj0;
					_cmbPrsn.Leave -= obj1;
				}
				_cmbPrsn = value;
				if (_cmbPrsn != null)
				{
					_cmbPrsn.DropDown += obj0;
					_cmbPrsn.Leave += obj1;
				}
			}
		}
		internal virtual Label txtPrsn { get; set; }
		private PopupComboBox _cmbMarkaz;
		/// <summary>
		/// Leave looks the typed code up in DBBase and fills txtMarkaz, clearing it when no row is
		/// read; DropDown opens the center picker.
		/// </summary>
		internal virtual PopupComboBox cmbMarkaz
		{
			get
			{
				return _cmbMarkaz;
			}
			set
			{
				EventHandler obj0 = cmbMarkaz_Leave;
				PopupComboBox.DropDownEventHandler obj1 = cmbMarkaz_DropDown;
				if (_cmbMarkaz != null)
				{
					_cmbMarkaz.Leave -= obj0;
					_cmbMarkaz.DropDown -= obj1;
				}
				_cmbMarkaz = value;
				if (_cmbMarkaz != null)
				{
					_cmbMarkaz.Leave += obj0;
					_cmbMarkaz.DropDown += obj1;
				}
			}
		}
		internal virtual Label txtMarkaz { get; set; }
		private PopupComboBox _cmbAnbar;
		/// <summary>
		/// The DropDown handler is txtCodeK_DropDown, which opens the warehouse picker bound to
		/// this control.
		/// </summary>
		internal virtual PopupComboBox cmbAnbar
		{
			get
			{
				return _cmbAnbar;
			}
			set
			{
				EventHandler obj0 = cmbAnbar_Leave;
				PopupComboBox.DropDownEventHandler obj1 = txtCodeK_DropDown;
				if (_cmbAnbar != null)
				{
					_cmbAnbar.Leave -= obj0;
					_cmbAnbar.DropDown -= obj1;
				}
				_cmbAnbar = value;
				if (_cmbAnbar != null)
				{
					_cmbAnbar.Leave += obj0;
					_cmbAnbar.DropDown += obj1;
				}
			}
		}
		internal virtual Label txtAnbar { get; set; }
		internal virtual Label Label6 { get; set; }
		private PopupComboBox _txtDateFrom;
		/// <summary>
		/// The KeyDown handlers form an Enter chain: voucher kind to start date, start date to end
		/// date, end date to the grid.
		/// </summary>
		internal virtual PopupComboBox txtDateFrom
		{
			get
			{
				return _txtDateFrom;
			}
			set
			{
				PopupComboBox.KeyDownEventHandler obj0 = txtDateFrom_KeyDown;
				if (_txtDateFrom != null)
				{
					_txtDateFrom.KeyDown -= obj0;
				}
				_txtDateFrom = value;
				if (_txtDateFrom != null)
				{
					_txtDateFrom.KeyDown += obj0;
				}
			}
		}
		private PopupComboBox _txtDateTo;
		internal virtual PopupComboBox txtDateTo
		{
			get
			{
				return _txtDateTo;
			}
			set
			{
				PopupComboBox.KeyDownEventHandler obj0 = txtDateTo_KeyDown;
				if (_txtDateTo != null)
				{
					_txtDateTo.KeyDown -= obj0;
				}
				_txtDateTo = value;
				if (_txtDateTo != null)
				{
					_txtDateTo.KeyDown += obj0;
				}
			}
		}
		internal virtual Label Label4 { get; set; }
		internal virtual Label Label5 { get; set; }
		private CustomComboBox _cmbKindSanad;
		/// <summary>
		/// Its SelectedIndex, 0 to 2 over the three items added in InitializeComponent, is set to 0
		/// on load and read by LoadDataTable.
		/// </summary>
		internal virtual CustomComboBox cmbKindSanad
		{
			get
			{
				return _cmbKindSanad;
			}
			set
			{
				KeyEventHandler obj0 = cmbKindSanad_KeyDown;
				if (_cmbKindSanad != null)
				{
					_cmbKindSanad.KeyDown -= obj0;
				}
				_cmbKindSanad = value;
				if (_cmbKindSanad != null)
				{
					_cmbKindSanad.KeyDown += obj0;
				}
			}
		}
		private DataGridControl _grdCbtPrsn;
		/// <summary>
		/// A double click opens the per-person period form for the value in column 1 of the current
		/// row, or activates it if it is already open.
		/// </summary>
		internal virtual DataGridControl grdCbtPrsn
		{
			get
			{
				return _grdCbtPrsn;
			}
			set
			{
				EventHandler obj0 = grdCbtPrsn_DoubleClick;
				if (_grdCbtPrsn != null)
				{
					_grdCbtPrsn.DoubleClick -= obj0;
				}
				_grdCbtPrsn = value;
				if (_grdCbtPrsn != null)
				{
					_grdCbtPrsn.DoubleClick += obj0;
				}
			}
		}
		internal virtual DataGridTableStyleControl DataGridTableStyleControl1 { get; set; }
		internal virtual DataGridRowSelectedColumnControl colRadif { get; set; }
		internal virtual DataGridRowSelectedColumnControl colCode { get; set; }
		internal virtual DataGridRowSelectedColumnControl colName { get; set; }
		internal virtual DataGridRowSelectedColumnControl colBed { get; set; }
		internal virtual DataGridRowSelectedColumnControl colBes { get; set; }
		internal virtual DataGridRowSelectedColumnControl colMande { get; set; }
		internal virtual GroupBox pnlHsb { get; set; }
		internal virtual Label Label7 { get; set; }
		internal virtual Label Label8 { get; set; }
		internal virtual Label Label9 { get; set; }
		internal virtual Label lblBed { get; set; }
		internal virtual Label lblBes { get; set; }
		internal virtual Label txtMande { get; set; }
		private MaskButton _btnOK;
		/// <summary>
		/// Ctrl+Enter on the form reaches the same Click handler with null arguments, so the
		/// handler must not use sender or e.
		/// </summary>
		internal virtual MaskButton btnOK
		{
			get
			{
				return _btnOK;
			}
			set
			{
				EventHandler obj0 = btnOK_Click;
				if (_btnOK != null)
				{
					_btnOK.Click -= obj0;
				}
				_btnOK = value;
				if (_btnOK != null)
				{
					_btnOK.Click += obj0;
				}
			}
		}
		internal virtual DataGridRowSelectedColumnControl colIsBed { get; set; }
		internal virtual CustomLabel lblTitle { get; set; }
		internal virtual TableLayoutPanel TableLayoutPanel1 { get; set; }
		internal virtual Panel Panel1 { get; set; }
		internal virtual Panel Panel2 { get; set; }
		internal virtual Panel Panel3 { get; set; }
		private dlgAccMenuCode _PopupMenuPrsn;

		/// <summary>
		/// Every drop-down assigns a new dialog here; the setter moves the Closed hook to it, and
		/// PopupMenuPrsn_Closed disposes it while the field keeps the reference until the next
		/// assignment.
		/// </summary>
		private dlgAccMenuCode PopupMenuPrsn
		{
			get
			{
				return _PopupMenuPrsn;
			}
			set
			{
				dlgAccMenuCode.ClosedEventHandler obj0 = PopupMenuPrsn_Closed;
				if (_PopupMenuPrsn != null)
				{
					_PopupMenuPrsn.Closed -= obj0;
				}
				_PopupMenuPrsn = value;
				if (_PopupMenuPrsn != null)
				{
					_PopupMenuPrsn.Closed += obj0;
				}
			} 
		}
		private dlgAccMenuCode _PopupMenuMarkaz;

		/// <summary>
		/// Its Closed handler copies title and code only when a code was returned, then moves focus
		/// to cmbKindSanad.
		/// </summary>
		private dlgAccMenuCode PopupMenuMarkaz
		{
			get
			{
				return _PopupMenuMarkaz;
			}
			set
			{
				dlgAccMenuCode.ClosedEventHandler obj0 = PopupMenuMarkaz_Closed;
				if (_PopupMenuMarkaz != null)
				{
					_PopupMenuMarkaz.Closed -= obj0;
				}
				_PopupMenuMarkaz = value;
				if (_PopupMenuMarkaz != null)
				{
					_PopupMenuMarkaz.Closed += obj0;
				}
			} 
		}
		private dlgAccMenuCode _PopupMenuAnbar;

		/// <summary>
		/// The Closed handler is PopupMenu_Closed, which fills the warehouse fields and moves focus
		/// to cmbMarkaz.
		/// </summary>
		private dlgAccMenuCode PopupMenuAnbar
		{
			get
			{
				return _PopupMenuAnbar;
			}
			set
			{
				dlgAccMenuCode.ClosedEventHandler obj0 = PopupMenu_Closed;
				if (_PopupMenuAnbar != null)
				{
					_PopupMenuAnbar.Closed -= obj0;
				}
				_PopupMenuAnbar = value;
				if (_PopupMenuAnbar != null)
				{
					_PopupMenuAnbar.Closed += obj0;
				}
			} 
		}
	}
}
