using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using CrystalDecisions;
using CrystalDecisions.Windows.Forms;

namespace CrystalCorral
{
	[DesignerGenerated()]
	public class Form1 : Form
	{

		[DebuggerNonUserCode()]
		public Form1()
		{
			MouseClick += Favorites_MClick;
			Load += Form1_Load;
			InitializeComponent();
		}

		#region "Windows Form Designer generated code "
		//Form overrides dispose to clean up the component list.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing)
				{
					if (components is not null)
					{
						components.Dispose();
					}
				}
			}
			finally
			{
				base.Dispose(disposing);
			}

		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;

		[AccessedThroughProperty("StatusStrip1")]
		private StatusStrip _StatusStrip1;
		[AccessedThroughProperty("ImageList1")]
		private ImageList _ImageList1;
		[AccessedThroughProperty("ContextMenuStrip1")]
		private ContextMenuStrip _ContextMenuStrip1;
		[AccessedThroughProperty("AddCurrentTabToolStripMenuItem")]
		private ToolStripMenuItem _AddCurrentTabToolStripMenuItem;
		[AccessedThroughProperty("CloseTabToolStripMenuItem")]
		private ToolStripMenuItem _CloseTabToolStripMenuItem;
		[AccessedThroughProperty("OpenReportToolStripMenuItem")]
		private ToolStripMenuItem _OpenReportToolStripMenuItem;
		[AccessedThroughProperty("OpenFileDialog1")]
		private OpenFileDialog _OpenFileDialog1;
		[AccessedThroughProperty("DeleteFromFavoritesToolStripMenuItem")]
		private ToolStripMenuItem _DeleteFromFavoritesToolStripMenuItem;
		[AccessedThroughProperty("ToolStripSeparator1")]
		private ToolStripSeparator _ToolStripSeparator1;
		[AccessedThroughProperty("CloseAllReportsToolStripMenuItem")]
		private ToolStripMenuItem _CloseAllReportsToolStripMenuItem;
		[AccessedThroughProperty("ToolStripStatusLabel1")]
		private ToolStripStatusLabel _ToolStripStatusLabel1;
		[AccessedThroughProperty("ToolStripStatusLabel2")]
		private ToolStripStatusLabel _ToolStripStatusLabel2;
		[AccessedThroughProperty("ToolStripStatusLabel3")]
		private ToolStripStatusLabel _ToolStripStatusLabel3;
		[AccessedThroughProperty("ContextMenuStrip2")]
		private ContextMenuStrip _ContextMenuStrip2;
		[AccessedThroughProperty("ToolStripMenuItem5")]
		private ToolStripMenuItem _ToolStripMenuItem5;
		[AccessedThroughProperty("ToolStripSeparator2")]
		private ToolStripSeparator _ToolStripSeparator2;
		[AccessedThroughProperty("BottomToolStripPanel")]
		private ToolStripPanel _BottomToolStripPanel;
		[AccessedThroughProperty("TopToolStripPanel")]
		private ToolStripPanel _TopToolStripPanel;
		[AccessedThroughProperty("MenuStrip1")]
		private MenuStrip _MenuStrip1;
		[AccessedThroughProperty("OpenReportToolStripMenuItem1")]
		private ToolStripMenuItem _OpenReportToolStripMenuItem1;
		[AccessedThroughProperty("OpenToolStripMenuItem")]
		private ToolStripMenuItem _OpenToolStripMenuItem;
		[AccessedThroughProperty("CloseToolStripMenuItem")]
		private ToolStripMenuItem _CloseToolStripMenuItem;
		[AccessedThroughProperty("CloseAllToolStripMenuItem")]
		private ToolStripMenuItem _CloseAllToolStripMenuItem;
		[AccessedThroughProperty("FavoritesToolStripMenuItem1")]
		private ToolStripMenuItem _FavoritesToolStripMenuItem1;
		[AccessedThroughProperty("AboutToolStripMenuItem")]
		private ToolStripMenuItem _AboutToolStripMenuItem;
		[AccessedThroughProperty("RightToolStripPanel")]
		private ToolStripPanel _RightToolStripPanel;
		[AccessedThroughProperty("LeftToolStripPanel")]
		private ToolStripPanel _LeftToolStripPanel;
		[AccessedThroughProperty("ContentPanel")]
		private ToolStripContentPanel _ContentPanel;
		[AccessedThroughProperty("TabControl1")]
		private TabControl _TabControl1;
		[AccessedThroughProperty("OpenAllFavoToolStripMenuItem")]
		private ToolStripMenuItem _OpenAllFavoToolStripMenuItem;
		[AccessedThroughProperty("ToolStripSeparator3")]
		private ToolStripSeparator _ToolStripSeparator3;
		
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			var resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
			StatusStrip1 = new StatusStrip();
			ToolStripStatusLabel1 = new ToolStripStatusLabel();
			ToolStripStatusLabel2 = new ToolStripStatusLabel();
			ToolStripStatusLabel3 = new ToolStripStatusLabel();
			ContextMenuStrip1 = new ContextMenuStrip(components);
			OpenReportToolStripMenuItem = new ToolStripMenuItem();
			CloseTabToolStripMenuItem = new ToolStripMenuItem();
			CloseAllReportsToolStripMenuItem = new ToolStripMenuItem();
			ToolStripSeparator1 = new ToolStripSeparator();
			AddCurrentTabToolStripMenuItem = new ToolStripMenuItem();
			DeleteFromFavoritesToolStripMenuItem = new ToolStripMenuItem();
			ToolStripSeparator2 = new ToolStripSeparator();
			ImageList1 = new ImageList(components);
			OpenFileDialog1 = new OpenFileDialog();
			ContextMenuStrip2 = new ContextMenuStrip(components);
			ToolStripMenuItem5 = new ToolStripMenuItem();
			BottomToolStripPanel = new ToolStripPanel();
			TopToolStripPanel = new ToolStripPanel();
			MenuStrip1 = new MenuStrip();
			OpenReportToolStripMenuItem1 = new ToolStripMenuItem();
			OpenToolStripMenuItem = new ToolStripMenuItem();
			CloseToolStripMenuItem = new ToolStripMenuItem();
			CloseAllToolStripMenuItem = new ToolStripMenuItem();
			FavoritesToolStripMenuItem1 = new ToolStripMenuItem();
			OpenAllFavoToolStripMenuItem = new ToolStripMenuItem();
			ToolStripSeparator3 = new ToolStripSeparator();
			AboutToolStripMenuItem = new ToolStripMenuItem();
			RightToolStripPanel = new ToolStripPanel();
			LeftToolStripPanel = new ToolStripPanel();
			ContentPanel = new ToolStripContentPanel();
			TabControl1 = new TabControl();
			StatusStrip1.SuspendLayout();
			ContextMenuStrip1.SuspendLayout();
			ContextMenuStrip2.SuspendLayout();
			MenuStrip1.SuspendLayout();
			SuspendLayout();
			// 
			// StatusStrip1
			// 
			StatusStrip1.Items.AddRange(new ToolStripItem[] { ToolStripStatusLabel1, ToolStripStatusLabel2, ToolStripStatusLabel3 });
			StatusStrip1.Location = new System.Drawing.Point(0, 561);
			StatusStrip1.Name = "StatusStrip1";
			StatusStrip1.Size = new System.Drawing.Size(842, 22);
			StatusStrip1.TabIndex = 1;
			StatusStrip1.Text = "StatusStrip1";
			StatusStrip1.UseWaitCursor = true;
			// 
			// ToolStripStatusLabel1
			// 
			ToolStripStatusLabel1.Image = (System.Drawing.Image)resources.GetObject("ToolStripStatusLabel1.Image");
			ToolStripStatusLabel1.Name = "ToolStripStatusLabel1";
			ToolStripStatusLabel1.Size = new System.Drawing.Size(106, 17);
			ToolStripStatusLabel1.Text = "Dalrefen Automation";
			// 
			// ToolStripStatusLabel2
			// 
			ToolStripStatusLabel2.Name = "ToolStripStatusLabel2";
			ToolStripStatusLabel2.Size = new System.Drawing.Size(721, 17);
			ToolStripStatusLabel2.Spring = true;
			// 
			// ToolStripStatusLabel3
			// 
			ToolStripStatusLabel3.Name = "ToolStripStatusLabel3";
			ToolStripStatusLabel3.Size = new System.Drawing.Size(0, 17);
			// 
			// ContextMenuStrip1
			// 
			ContextMenuStrip1.Items.AddRange(new ToolStripItem[] { OpenReportToolStripMenuItem, CloseTabToolStripMenuItem, CloseAllReportsToolStripMenuItem, ToolStripSeparator1, AddCurrentTabToolStripMenuItem, DeleteFromFavoritesToolStripMenuItem, ToolStripSeparator2 });
			ContextMenuStrip1.Name = "ContextMenuStrip1";
			ContextMenuStrip1.Size = new System.Drawing.Size(192, 126);
			// 
			// OpenReportToolStripMenuItem
			// 
			OpenReportToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("OpenReportToolStripMenuItem.Image");
			OpenReportToolStripMenuItem.Name = "OpenReportToolStripMenuItem";
			OpenReportToolStripMenuItem.Size = new System.Drawing.Size(191, 22);
			OpenReportToolStripMenuItem.Text = "Open Report";
			// 
			// CloseTabToolStripMenuItem
			// 
			CloseTabToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("CloseTabToolStripMenuItem.Image");
			CloseTabToolStripMenuItem.Name = "CloseTabToolStripMenuItem";
			CloseTabToolStripMenuItem.Size = new System.Drawing.Size(191, 22);
			CloseTabToolStripMenuItem.Text = "Close Report";
			// 
			// CloseAllReportsToolStripMenuItem
			// 
			CloseAllReportsToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("CloseAllReportsToolStripMenuItem.Image");
			CloseAllReportsToolStripMenuItem.Name = "CloseAllReportsToolStripMenuItem";
			CloseAllReportsToolStripMenuItem.Size = new System.Drawing.Size(191, 22);
			CloseAllReportsToolStripMenuItem.Text = "Close All Reports";
			// 
			// ToolStripSeparator1
			// 
			ToolStripSeparator1.Name = "ToolStripSeparator1";
			ToolStripSeparator1.Size = new System.Drawing.Size(188, 6);
			// 
			// AddCurrentTabToolStripMenuItem
			// 
			AddCurrentTabToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("AddCurrentTabToolStripMenuItem.Image");
			AddCurrentTabToolStripMenuItem.Name = "AddCurrentTabToolStripMenuItem";
			AddCurrentTabToolStripMenuItem.Size = new System.Drawing.Size(191, 22);
			AddCurrentTabToolStripMenuItem.Text = "Add To Favorites";
			// 
			// DeleteFromFavoritesToolStripMenuItem
			// 
			DeleteFromFavoritesToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("DeleteFromFavoritesToolStripMenuItem.Image");
			DeleteFromFavoritesToolStripMenuItem.Name = "DeleteFromFavoritesToolStripMenuItem";
			DeleteFromFavoritesToolStripMenuItem.Size = new System.Drawing.Size(191, 22);
			DeleteFromFavoritesToolStripMenuItem.Text = "Delete From Favorites";
			// 
			// ToolStripSeparator2
			// 
			ToolStripSeparator2.Name = "ToolStripSeparator2";
			ToolStripSeparator2.Size = new System.Drawing.Size(188, 6);
			// 
			// ImageList1
			// 
			ImageList1.ImageStream = (System.Windows.Forms.ImageListStreamer)resources.GetObject("ImageList1.ImageStream");
			ImageList1.TransparentColor = System.Drawing.Color.Transparent;
			ImageList1.Images.SetKeyName(0, "Delete.ico");
			// 
			// OpenFileDialog1
			// 
			OpenFileDialog1.Filter = "Crystal Report|*.rpt";
			// 
			// ContextMenuStrip2
			// 
			ContextMenuStrip2.Items.AddRange(new ToolStripItem[] { ToolStripMenuItem5 });
			ContextMenuStrip2.Name = "ContextMenuStrip1";
			ContextMenuStrip2.Size = new System.Drawing.Size(192, 26);
			// 
			// ToolStripMenuItem5
			// 
			ToolStripMenuItem5.Image = (System.Drawing.Image)resources.GetObject("ToolStripMenuItem5.Image");
			ToolStripMenuItem5.Name = "ToolStripMenuItem5";
			ToolStripMenuItem5.Size = new System.Drawing.Size(191, 22);
			ToolStripMenuItem5.Text = "Delete From Favorites";
			// 
			// BottomToolStripPanel
			// 
			BottomToolStripPanel.Location = new System.Drawing.Point(0, 0);
			BottomToolStripPanel.Name = "BottomToolStripPanel";
			BottomToolStripPanel.Orientation = Orientation.Horizontal;
			BottomToolStripPanel.RowMargin = new Padding(3, 0, 0, 0);
			BottomToolStripPanel.Size = new System.Drawing.Size(0, 0);
			// 
			// TopToolStripPanel
			// 
			TopToolStripPanel.Location = new System.Drawing.Point(0, 0);
			TopToolStripPanel.Name = "TopToolStripPanel";
			TopToolStripPanel.Orientation = Orientation.Horizontal;
			TopToolStripPanel.RowMargin = new Padding(3, 0, 0, 0);
			TopToolStripPanel.Size = new System.Drawing.Size(0, 0);
			// 
			// MenuStrip1
			// 
			MenuStrip1.Items.AddRange(new ToolStripItem[] { OpenReportToolStripMenuItem1, FavoritesToolStripMenuItem1, AboutToolStripMenuItem });
			MenuStrip1.Location = new System.Drawing.Point(0, 0);
			MenuStrip1.Name = "MenuStrip1";
			MenuStrip1.Size = new System.Drawing.Size(842, 24);
			MenuStrip1.TabIndex = 4;
			MenuStrip1.Text = "MenuStrip1";
			// 
			// OpenReportToolStripMenuItem1
			// 
			OpenReportToolStripMenuItem1.DropDownItems.AddRange(new ToolStripItem[] { OpenToolStripMenuItem, CloseToolStripMenuItem, CloseAllToolStripMenuItem });
			OpenReportToolStripMenuItem1.Image = (System.Drawing.Image)resources.GetObject("OpenReportToolStripMenuItem1.Image");
			OpenReportToolStripMenuItem1.Name = "OpenReportToolStripMenuItem1";
			OpenReportToolStripMenuItem1.Size = new System.Drawing.Size(68, 20);
			OpenReportToolStripMenuItem1.Text = "Report";
			// 
			// OpenToolStripMenuItem
			// 
			OpenToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("OpenToolStripMenuItem.Image");
			OpenToolStripMenuItem.Name = "OpenToolStripMenuItem";
			OpenToolStripMenuItem.Size = new System.Drawing.Size(125, 22);
			OpenToolStripMenuItem.Text = "Open";
			// 
			// CloseToolStripMenuItem
			// 
			CloseToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("CloseToolStripMenuItem.Image");
			CloseToolStripMenuItem.Name = "CloseToolStripMenuItem";
			CloseToolStripMenuItem.Size = new System.Drawing.Size(125, 22);
			CloseToolStripMenuItem.Text = "Close";
			// 
			// CloseAllToolStripMenuItem
			// 
			CloseAllToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("CloseAllToolStripMenuItem.Image");
			CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem";
			CloseAllToolStripMenuItem.Size = new System.Drawing.Size(125, 22);
			CloseAllToolStripMenuItem.Text = "Close All";
			// 
			// FavoritesToolStripMenuItem1
			// 
			FavoritesToolStripMenuItem1.DropDownItems.AddRange(new ToolStripItem[] { OpenAllFavoToolStripMenuItem, ToolStripSeparator3 });
			FavoritesToolStripMenuItem1.Image = (System.Drawing.Image)resources.GetObject("FavoritesToolStripMenuItem1.Image");
			FavoritesToolStripMenuItem1.Name = "FavoritesToolStripMenuItem1";
			FavoritesToolStripMenuItem1.Size = new System.Drawing.Size(80, 20);
			FavoritesToolStripMenuItem1.Text = "Favorites";
			// 
			// OpenAllFavoToolStripMenuItem
			// 
			OpenAllFavoToolStripMenuItem.Name = "OpenAllFavoToolStripMenuItem";
			OpenAllFavoToolStripMenuItem.Size = new System.Drawing.Size(173, 22);
			OpenAllFavoToolStripMenuItem.Text = "Open All Favorites";
			// 
			// ToolStripSeparator3
			// 
			ToolStripSeparator3.Name = "ToolStripSeparator3";
			ToolStripSeparator3.Size = new System.Drawing.Size(170, 6);
			// 
			// AboutToolStripMenuItem
			// 
			AboutToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("AboutToolStripMenuItem.Image");
			AboutToolStripMenuItem.Name = "AboutToolStripMenuItem";
			AboutToolStripMenuItem.Size = new System.Drawing.Size(64, 20);
			AboutToolStripMenuItem.Text = "About";
			// 
			// RightToolStripPanel
			// 
			RightToolStripPanel.Location = new System.Drawing.Point(0, 0);
			RightToolStripPanel.Name = "RightToolStripPanel";
			RightToolStripPanel.Orientation = Orientation.Horizontal;
			RightToolStripPanel.RowMargin = new Padding(3, 0, 0, 0);
			RightToolStripPanel.Size = new System.Drawing.Size(0, 0);
			// 
			// LeftToolStripPanel
			// 
			LeftToolStripPanel.Location = new System.Drawing.Point(0, 0);
			LeftToolStripPanel.Name = "LeftToolStripPanel";
			LeftToolStripPanel.Orientation = Orientation.Horizontal;
			LeftToolStripPanel.RowMargin = new Padding(3, 0, 0, 0);
			LeftToolStripPanel.Size = new System.Drawing.Size(0, 0);
			// 
			// ContentPanel
			// 
			ContentPanel.Size = new System.Drawing.Size(842, 537);
			// 
			// TabControl1
			// 
			TabControl1.ContextMenuStrip = ContextMenuStrip1;
			TabControl1.Dock = DockStyle.Fill;
			TabControl1.Location = new System.Drawing.Point(0, 24);
			TabControl1.Name = "TabControl1";
			TabControl1.SelectedIndex = 0;
			TabControl1.Size = new System.Drawing.Size(842, 537);
			TabControl1.TabIndex = 5;
			// 
			// Form1
			// 
			AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			AutoScaleMode = AutoScaleMode.Font;
			ClientSize = new System.Drawing.Size(842, 583);
			Controls.Add(TabControl1);
			Controls.Add(MenuStrip1);
			Controls.Add(StatusStrip1);
			Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.MainMenuStrip = MenuStrip1;
			Name = "Form1";
			StartPosition = FormStartPosition.CenterScreen;
			Text = "Crystal Corral";
			WindowState = FormWindowState.Maximized;
			StatusStrip1.ResumeLayout(false);
			StatusStrip1.PerformLayout();
			ContextMenuStrip1.ResumeLayout(false);
			ContextMenuStrip2.ResumeLayout(false);
			MenuStrip1.ResumeLayout(false);
			MenuStrip1.PerformLayout();
			ResumeLayout(false);
			PerformLayout();
		}

		internal virtual StatusStrip StatusStrip1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _StatusStrip1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_StatusStrip1 = value;
			}
		}

		internal virtual ImageList ImageList1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ImageList1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ImageList1 = value;
			}
		}

		internal virtual ContextMenuStrip ContextMenuStrip1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ContextMenuStrip1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ContextMenuStrip1 = value;
			}
		}

		internal virtual ToolStripMenuItem AddCurrentTabToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _AddCurrentTabToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_AddCurrentTabToolStripMenuItem is not null)
				{
					_AddCurrentTabToolStripMenuItem.Click -= AddCurrentTabToolStripMenuItem_Click;
				}
				_AddCurrentTabToolStripMenuItem = value;
				if (_AddCurrentTabToolStripMenuItem is not null)
				{
					_AddCurrentTabToolStripMenuItem.Click += AddCurrentTabToolStripMenuItem_Click;
				}
			}
		}

		internal virtual ToolStripMenuItem CloseTabToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _CloseTabToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_CloseTabToolStripMenuItem is not null)
				{
					_CloseTabToolStripMenuItem.Click -= CloseTabToolStripMenuItem_Click;
				}
				_CloseTabToolStripMenuItem = value;
				if (_CloseTabToolStripMenuItem is not null)
				{
					_CloseTabToolStripMenuItem.Click += CloseTabToolStripMenuItem_Click;
				}
			}
		}

		internal virtual ToolStripMenuItem OpenReportToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _OpenReportToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_OpenReportToolStripMenuItem is not null)
				{
					_OpenReportToolStripMenuItem.Click -= OpenReportToolStripMenuItem_Click;
				}
				_OpenReportToolStripMenuItem = value;
				if (_OpenReportToolStripMenuItem is not null)
				{
					_OpenReportToolStripMenuItem.Click += OpenReportToolStripMenuItem_Click;
				}
			}
		}

		internal virtual OpenFileDialog OpenFileDialog1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _OpenFileDialog1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_OpenFileDialog1 = value;
			}
		}

		internal virtual ToolStripMenuItem DeleteFromFavoritesToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _DeleteFromFavoritesToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_DeleteFromFavoritesToolStripMenuItem is not null)
				{
					_DeleteFromFavoritesToolStripMenuItem.Click -= DeleteFromFavoritesToolStripMenuItem_Click;
				}
				_DeleteFromFavoritesToolStripMenuItem = value;
				if (_DeleteFromFavoritesToolStripMenuItem is not null)
				{
					_DeleteFromFavoritesToolStripMenuItem.Click += DeleteFromFavoritesToolStripMenuItem_Click;
				}
			}
		}

		internal virtual ToolStripSeparator ToolStripSeparator1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ToolStripSeparator1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolStripSeparator1 = value;
			}
		}

		internal virtual ToolStripMenuItem CloseAllReportsToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _CloseAllReportsToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_CloseAllReportsToolStripMenuItem is not null)
				{
					_CloseAllReportsToolStripMenuItem.Click -= CloseAllReportsToolStripMenuItem_Click;
				}
				_CloseAllReportsToolStripMenuItem = value;
				if (_CloseAllReportsToolStripMenuItem is not null)
				{
					_CloseAllReportsToolStripMenuItem.Click += CloseAllReportsToolStripMenuItem_Click;
				}
			}
		}

		internal virtual ToolStripStatusLabel ToolStripStatusLabel1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ToolStripStatusLabel1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolStripStatusLabel1 = value;
			}
		}

		internal virtual ToolStripStatusLabel ToolStripStatusLabel2
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ToolStripStatusLabel2;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolStripStatusLabel2 = value;
			}
		}

		internal virtual ToolStripStatusLabel ToolStripStatusLabel3
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ToolStripStatusLabel3;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolStripStatusLabel3 = value;
			}
		}

		internal virtual ContextMenuStrip ContextMenuStrip2
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ContextMenuStrip2;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ContextMenuStrip2 = value;
			}
		}

		internal virtual ToolStripMenuItem ToolStripMenuItem5
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ToolStripMenuItem5;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolStripMenuItem5 = value;
			}
		}

		internal virtual ToolStripSeparator ToolStripSeparator2
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ToolStripSeparator2;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolStripSeparator2 = value;
			}
		}

		internal virtual ToolStripPanel BottomToolStripPanel
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _BottomToolStripPanel;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_BottomToolStripPanel = value;
			}
		}

		internal virtual ToolStripPanel TopToolStripPanel
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _TopToolStripPanel;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_TopToolStripPanel = value;
			}
		}

		internal virtual MenuStrip MenuStrip1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _MenuStrip1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_MenuStrip1 = value;
			}
		}

		internal virtual ToolStripMenuItem OpenReportToolStripMenuItem1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _OpenReportToolStripMenuItem1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_OpenReportToolStripMenuItem1 = value;
			}
		}

		internal virtual ToolStripMenuItem OpenToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _OpenToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_OpenToolStripMenuItem is not null)
				{
					_OpenToolStripMenuItem.Click -= OpenToolStripMenuItem_Click;
				}
				_OpenToolStripMenuItem = value;
				if (_OpenToolStripMenuItem is not null)
				{
					_OpenToolStripMenuItem.Click += OpenToolStripMenuItem_Click;
				}
			}
		}

		internal virtual ToolStripMenuItem CloseToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _CloseToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_CloseToolStripMenuItem is not null)
				{
					_CloseToolStripMenuItem.Click -= CloseToolStripMenuItem_Click;
				}
				_CloseToolStripMenuItem = value;
				if (_CloseToolStripMenuItem is not null)
				{
					_CloseToolStripMenuItem.Click += CloseToolStripMenuItem_Click;
				}
			}
		}

		internal virtual ToolStripMenuItem CloseAllToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _CloseAllToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_CloseAllToolStripMenuItem is not null)
				{
					_CloseAllToolStripMenuItem.Click -= CloseAllToolStripMenuItem_Click;
				}
				_CloseAllToolStripMenuItem = value;
				if (_CloseAllToolStripMenuItem is not null)
				{
					_CloseAllToolStripMenuItem.Click += CloseAllToolStripMenuItem_Click;
				}
			}
		}

		internal virtual ToolStripMenuItem FavoritesToolStripMenuItem1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _FavoritesToolStripMenuItem1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_FavoritesToolStripMenuItem1 = value;
			}
		}

		internal virtual ToolStripMenuItem AboutToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _AboutToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_AboutToolStripMenuItem is not null)
				{
					_AboutToolStripMenuItem.Click -= AboutToolStripMenuItem_Click;
				}
				_AboutToolStripMenuItem = value;
				if (_AboutToolStripMenuItem is not null)
				{
					_AboutToolStripMenuItem.Click += AboutToolStripMenuItem_Click;
				}
			}
		}

		internal virtual ToolStripPanel RightToolStripPanel
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _RightToolStripPanel;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_RightToolStripPanel = value;
			}
		}

		internal virtual ToolStripPanel LeftToolStripPanel
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _LeftToolStripPanel;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_LeftToolStripPanel = value;
			}
		}

		internal virtual ToolStripContentPanel ContentPanel
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ContentPanel;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ContentPanel = value;
			}
		}

		internal virtual TabControl TabControl1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _TabControl1;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_TabControl1 is not null)
				{
					_TabControl1.DoubleClick -= TabControl1_DoubleClick;
				}
				_TabControl1 = value;
				if (_TabControl1 is not null)
				{
					_TabControl1.DoubleClick += TabControl1_DoubleClick;
				}
			}
		}

		internal virtual ToolStripMenuItem OpenAllFavoToolStripMenuItem
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _OpenAllFavoToolStripMenuItem;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_OpenAllFavoToolStripMenuItem is not null)
				{
					_OpenAllFavoToolStripMenuItem.Click -= OpenAllFavoToolStripMenuItem_Click;
				}
				_OpenAllFavoToolStripMenuItem = value;
				if (_OpenAllFavoToolStripMenuItem is not null)
				{
					_OpenAllFavoToolStripMenuItem.Click += OpenAllFavoToolStripMenuItem_Click;
				}
			}
		}

		internal virtual ToolStripSeparator ToolStripSeparator3
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _ToolStripSeparator3;
			}
			[System.Diagnostics.DebuggerNonUserCode()]
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolStripSeparator3 = value;
			}
		}

		#endregion


		public void ViewReport(string strFullPath)
		{
			try
			{
				var obj_rpt = new CrystalReportViewer();
                string tabname = strFullPath.Substring(strFullPath.LastIndexOf(@"\") + 1, strFullPath.LastIndexOf(".") - strFullPath.LastIndexOf(@"\") - 1);
                TabControl1.TabPages.Add(tabname);
                TabControl1.SelectedIndex = TabControl1.TabCount - 1;
                TabControl1.TabPages[TabControl1.SelectedIndex].Controls.Add(obj_rpt);
                obj_rpt.Dock = DockStyle.Fill;
                obj_rpt.ReportSource = strFullPath;
                obj_rpt.Refresh();
            }
			catch (Exception ex)
			{
            }
		}

		private void CloseTabToolStripMenuItem_Click(object sender, EventArgs e)
		{
			try
			{
                RemoveTab();
            }
			catch (Exception ex)
			{
            }
		}

		private void RemoveTab()
		{
			try
			{
                // Mono's TabControl fails to remove or clear pages while one holds the focus, so the tabs take it first.
                TabControl1.Focus();
                TabControl1.TabPages.Remove(TabControl1.SelectedTab);
            }
			catch (Exception ex)
			{
            }
		}

		private void OpenReportToolStripMenuItem_Click(object sender, EventArgs e)
		{
			try
			{
                OpenReport();
            }
			catch (Exception ex)
			{
            }
		}

		private void OpenToolStripMenuItem_Click(object sender, EventArgs e)
		{
			try
			{
                OpenReport();
            }
			catch (Exception ex)
			{
            }
		}

		private void OpenReport()
		{
			try
			{
				if (OpenFileDialog1.ShowDialog() != DialogResult.Cancel)
				{
					int iCount = OpenFileDialog1.FileNames.Length - 1;
					int i = 0;
					while (i <= iCount)
					{
						string strFullPath = OpenFileDialog1.FileNames[i];
						ViewReport(strFullPath);
						i += 1;
					}
				}
			}
			catch (Exception ex)
			{
            }
		}

		private void CloseToolStripMenuItem_Click(object sender, EventArgs e)
		{
			try
			{
                RemoveTab();
            }
			catch (Exception ex)
			{
            }
		}

        private void TabControl1_DoubleClick(object sender, EventArgs e)
        {


            if (TabControl1.TabCount > 0)
            {
                try
                {
                    RemoveTab();
                }
                catch (Exception ex)
                {
                }
            }
        }


    private void SaveFavorites()
    {
        try
        {
            StreamWriter sWriter = new StreamWriter(App_Path() + "FavoritesList.txt");
            ToolStripMenuItem favMenu = FavoritesToolStripMenuItem1;
            int iCount = favMenu.DropDownItems.Count - 1;
            int i = 2;
            while (i <= iCount)
            {
                sWriter.Write(favMenu.DropDownItems[i].Text + "\r\n");
                i += 1;
            }

            sWriter.Close();

        }
        catch (Exception ex)
        {
        }

    }

    private void ReadFavorites()
    {
        try
        {
            ToolStripMenuItem favMenu = FavoritesToolStripMenuItem1;
            string[] reports = new string[1];
            if (FileExists(App_Path() + "FavoritesList.txt"))
            {
                StreamReader sReader = new StreamReader(App_Path() + "FavoritesList.txt");
                do
                {
                    reports[Information.UBound(reports, 1)] = sReader.ReadLine().ToString();
                    reports = (string[])Utils.CopyArray(reports, new string[Information.UBound(reports, 1) + 1 + 1]);
                }
                while (!sReader.EndOfStream);
                sReader.Close();
                reports = (string[])Utils.CopyArray(reports, new string[Information.UBound(reports, 1) - 1 + 1]);
                Array.Sort(reports);
                int fCount = favMenu.DropDownItems.Count - 1;
                while (fCount >= 2)
                {
                    favMenu.DropDownItems.Remove(favMenu.DropDownItems[fCount]);
                    fCount = fCount - 1;
                }

                int fileCount = Information.UBound(reports, 1);
                int fCounter = 0;
                while (fCounter <= fileCount)
                {
                    if (!OnFavList(reports[fCounter]))
                    {
                        ToolStripMenuItem fch = new ToolStripMenuItem(reports[fCounter]);
                        fch.MouseDown += Favorites_MClick;
                        favMenu.DropDownItems.Add(fch);
                    }

                    fCounter = fCounter + 1;
                }
            }

        }
        catch (Exception ex)
        {
        }
    }

    private void Favorites_MClick(object sender, MouseEventArgs e)
    {
        try
        {
            if (e.Button == MouseButtons.Left)
            {
                if (Strings.InStr(Strings.UCase(sender.ToString()), ".RPT", CompareMethod.Text) != 0)
                {
                    ViewReport(sender.ToString());
                    FavoritesToolStripMenuItem1.HideDropDown();
                }
            }

        }
        catch (Exception ex)
        {
        }

    }

    private void Form1_Load(object sender, EventArgs e)
    {
        foreach (var strFile in My.MyProject.Application.CommandLineArgs)
        {
            try
            {
                if (Strings.InStr(Strings.UCase(strFile), ".RPT", CompareMethod.Text) != 0)
                {
                    ViewReport(strFile);
                }
            }
            catch (Exception ex)
            {
            }
        }

        try
        {
            ToolStripStatusLabel3.Text = string.Format("Version {0}", My.MyProject.Application.Info.Version.ToString());
            ReadFavorites();
        }
        catch (Exception ex)
        {
        }
    }

    public string App_Path()
    {
        string ret = default;
        try
        {
            ret = AppDomain.CurrentDomain.BaseDirectory;
        }
        catch (Exception ex)
        {
            ret = Conversions.ToString(false);
        }

        return ret;
    }

    public bool FileExists(string FileFullPath)
    {
        bool ret = default;
        try
        {
            var FileInf = new FileInfo(FileFullPath);
            ret = FileInf.Exists;
        }
        catch (Exception ex)
        {
            ret = false;
        }

        return ret;
    }

    private void AddCurrentTabToolStripMenuItem_Click(object sender, EventArgs e)
    {
        try
        {
            var crwReport = (CrystalReportViewer)TabControl1.TabPages[TabControl1.SelectedIndex].Controls[0];
            ToolStripMenuItem favMenu = FavoritesToolStripMenuItem1;
            ToolStripMenuItem fch = new ToolStripMenuItem(crwReport.ReportSource.ToString());
            if (!OnFavList(crwReport.ReportSource.ToString()))
            {
                favMenu.DropDownItems.Add(fch);
                fch.MouseDown += Favorites_MClick;
                SaveFavorites();
                ReadFavorites();
            }
        }
        catch (Exception ex)
        {
        }
    }

    public bool OnFavList(string strReport)
    {
        bool ret = false;
        try
        {
            ToolStripMenuItem favMenu = FavoritesToolStripMenuItem1;
            ret = false;
            int fCount = favMenu.DropDownItems.Count - 1;
            while (fCount >= 2)
            {
                if (Operators.CompareString(favMenu.DropDownItems[fCount].Text, strReport, false) == 0)
                {
                    ret = true;
                    break;
                }

                fCount = fCount - 1;
            }


        }
        catch (Exception ex)
        {
        }

        return ret;
    }

    private void DeleteFromFavoritesToolStripMenuItem_Click(object sender, EventArgs e)
    {
        try
        {
            var crwReport = (CrystalReportViewer)TabControl1.TabPages[TabControl1.SelectedIndex].Controls[0];
            var strWriter = new StreamWriter(App_Path() + "FavoritesList.txt");
            ToolStripMenuItem favMenu = FavoritesToolStripMenuItem1;
            int fCount = favMenu.DropDownItems.Count - 1;
            while (fCount >= 2)
            {
                if (Operators.CompareString(favMenu.DropDownItems[fCount].Text, crwReport.ReportSource.ToString(), false) == 0)
                {
                    favMenu.DropDownItems.Remove(favMenu.DropDownItems[fCount]);
                }

                fCount = fCount - 1;
            }

            strWriter.Close();
            SaveFavorites();
        }
        catch (Exception ex)
        {
        }
    }

    private void CloseAllReportsToolStripMenuItem_Click(object sender, EventArgs e)
    {
        try
        {
            TabControl1.Focus();
            TabControl1.TabPages.Clear();
        }
        catch (Exception ex)
        {
        }
    }

    private void AboutToolStripMenuItem_Click(object sender, EventArgs e)
    {
        try
        {
            My.MyProject.Forms.AboutBox1.Show();
        }
        catch (Exception ex)
        {
        }
    }

    private void CloseAllToolStripMenuItem_Click(object sender, EventArgs e)
    {
        try
        {
            TabControl1.Focus();
            TabControl1.TabPages.Clear();
        }
        catch (Exception ex)
        {
        }
    }

    private void OpenAllFavoritesToolStripMenuItem_Click(object sender, EventArgs e)
    {
        try
        {
            ToolStripMenuItem favMenu = FavoritesToolStripMenuItem1;
            int fCount = favMenu.DropDownItems.Count - 1;
            int i = 2;
            while (i <= fCount)
            {
                ViewReport(favMenu.DropDownItems[i].Text);
                i += 1;
            }
        }
        catch (Exception ex)
        {
        }
    }

    private void OpenAllFavoToolStripMenuItem_Click(object sender, EventArgs e)
    {
        try
        {
            ToolStripMenuItem favMenu = FavoritesToolStripMenuItem1;
            int fCount = favMenu.DropDownItems.Count - 1;
            while (fCount >= 2)
            {
                ViewReport(favMenu.DropDownItems[fCount].Text);
                fCount = fCount - 1;
            }

            SaveFavorites();
        }
        catch (Exception ex)
        {
        }
    }
}
}
