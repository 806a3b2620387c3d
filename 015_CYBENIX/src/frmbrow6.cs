/*
 * Hosts web pages in a form where the browser fills a frame of four docked edge areas. It shows a
 * loading bar while pages load, renames itself from the page's headline, and decides by URL what
 * happens to pop-up windows. The caller's choice of Text and Tag steers it: "FX Workspace" turns
 * on several URL rules, "Ticker" pins the form to position (0, 0), four report titles keep their
 * names, and a Tag of "frmManageWatchlist" blocks closing. WebBrowser1_Navigating starts the
 * loading display and Timer1_Tick ends it, and Navigated returns from a login page. Pop-ups from
 * WebBrowser1 pass through WebBrowser11_StartNewWindow, while those from the hidden ExBrowser1
 * pass through WebBrowser1_NewWindowExtended.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace CYBENIX
{
	[DesignerGenerated]
	public partial class frmbrow6 : Form
	{
		/// <summary>
		/// Owns the timer, the context menu, both exBrowser controls and the form manager that
		/// InitializeComponent creates with it, so Dispose releases them together.
		/// </summary>
		private IContainer components;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("lblSession")]
		private Label _lblSession;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("Label1")]
		private Label _Label1;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("ProgressBar1")]
		private ProgressBar _ProgressBar1;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("Timer1")]
		private Timer _Timer1;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("ExBrowser1")]
		private exBrowser _ExBrowser1;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("ContextMenuStrip1")]
		private ContextMenuStrip _ContextMenuStrip1;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("CopyToolStripMenuItem")]
		private ToolStripMenuItem _CopyToolStripMenuItem;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("PastToolStripMenuItem")]
		private ToolStripMenuItem _PastToolStripMenuItem;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("ExBrowser2")]
		private exBrowser _ExBrowser2;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("WebBrowser1")]
		private ExtendedWebBrowser2.ExtendedWebBrowser _WebBrowser1;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("DecompGzip1")]
		private gZip.DecompGzip _DecompGzip1;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("PopItOutToolStripMenuItem")]
		private ToolStripMenuItem _PopItOutToolStripMenuItem;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("MenuStrip1")]
		private MenuStrip _MenuStrip1;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("FileToolStripMenuItem")]
		private ToolStripMenuItem _FileToolStripMenuItem;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("BuyToolStripMenuItem")]
		private ToolStripMenuItem _BuyToolStripMenuItem;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("SellToolStripMenuItem")]
		private ToolStripMenuItem _SellToolStripMenuItem;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("UltraFormManager1")]
		private Infragistics.Win.UltraWinForm.UltraFormManager _UltraFormManager1;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("_ClrDlg_UltraFormManager_Dock_Area_Left")]
		private Infragistics.Win.UltraWinForm.UltraFormDockArea __ClrDlg_UltraFormManager_Dock_Area_Left;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("_ClrDlg_UltraFormManager_Dock_Area_Right")]
		private Infragistics.Win.UltraWinForm.UltraFormDockArea __ClrDlg_UltraFormManager_Dock_Area_Right;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("_ClrDlg_UltraFormManager_Dock_Area_Top")]
		private Infragistics.Win.UltraWinForm.UltraFormDockArea __ClrDlg_UltraFormManager_Dock_Area_Top;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("_ClrDlg_UltraFormManager_Dock_Area_Bottom")]
		private Infragistics.Win.UltraWinForm.UltraFormDockArea __ClrDlg_UltraFormManager_Dock_Area_Bottom;

		/// <summary>
		/// Address taken from the most recent Navigating event. WebBrowser1_Navigated navigates
		/// back to it when a page's URL contains "login.php".
		/// </summary>
		private string LastIntendedURL;

		/// <summary>
		/// Timer ticks counted since the loading display was last hidden. Only Timer1_Tick resets
		/// it, and only once it reaches 5, so a navigation that starts partway through a count is
		/// hidden after fewer than five ticks.
		/// </summary>
		public int count;

		/// <summary>
		/// Disposes the component container only on explicit disposal. The finally block disposes
		/// the base form even if that step throws.
		/// </summary>
		[DebuggerNonUserCode]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		/// <summary>
		/// Builds the controls for an 897 by 290 client area. The top dock area is 31 high, the
		/// bottom one is 4 high, and the left and right ones are 4 wide, which leaves WebBrowser1
		/// at (4, 31) with 889 by 255, the space its Fill dock takes. Controls are docked in
		/// reverse order of addition, so the dock areas, added last, claim the edges before
		/// WebBrowser1 fills the rest, and Label1 and ProgressBar1, added earlier, stay in front of
		/// the browser. Assigning controls through their properties wires the handlers in those
		/// setters. Timer1 starts enabled at 1000 ms.
		/// </summary>
		[DebuggerStepThrough]
		private void InitializeComponent()
		{
			this.components = new Container();
			this.lblSession = new Label();
			this.Label1 = new Label();
			this.ProgressBar1 = new ProgressBar();
			this.Timer1 = new Timer(this.components);
			this.ContextMenuStrip1 = new ContextMenuStrip(this.components);
			this.CopyToolStripMenuItem = new ToolStripMenuItem();
			this.PastToolStripMenuItem = new ToolStripMenuItem();
			this.PopItOutToolStripMenuItem = new ToolStripMenuItem();
			this.WebBrowser1 = new ExtendedWebBrowser2.ExtendedWebBrowser();
			this.DecompGzip1 = new gZip.DecompGzip();
			this.MenuStrip1 = new MenuStrip();
			this.FileToolStripMenuItem = new ToolStripMenuItem();
			this.BuyToolStripMenuItem = new ToolStripMenuItem();
			this.SellToolStripMenuItem = new ToolStripMenuItem();
			this.ExBrowser1 = new exBrowser(this.components);
			this.ExBrowser2 = new exBrowser(this.components);
			this.UltraFormManager1 = new Infragistics.Win.UltraWinForm.UltraFormManager(this.components);
			this._ClrDlg_UltraFormManager_Dock_Area_Top = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this._ClrDlg_UltraFormManager_Dock_Area_Left = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this._ClrDlg_UltraFormManager_Dock_Area_Right = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this.ContextMenuStrip1.SuspendLayout();
			this.MenuStrip1.SuspendLayout();
			((ISupportInitialize)this.UltraFormManager1).BeginInit();
			base.SuspendLayout();
			this.lblSession.Font = new System.Drawing.Font("Segoe UI", 15.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
			this.lblSession.Location = new System.Drawing.Point(138, 22);
			this.lblSession.Name = "lblSession";
			this.lblSession.Size = new System.Drawing.Size(369, 131);
			this.lblSession.TabIndex = 1;
			this.lblSession.Text = "Establishing Connection ";
			this.lblSession.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.lblSession.Visible = false;
			this.Label1.Anchor = (AnchorStyles.Left | AnchorStyles.Right);
			this.Label1.BackColor = System.Drawing.Color.White;
			this.Label1.Location = new System.Drawing.Point(314, 211);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(321, 13);
			this.Label1.TabIndex = 7;
			this.Label1.Text = "Loading ";
			this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.Label1.Visible = false;
			this.ProgressBar1.Anchor = (AnchorStyles.Left | AnchorStyles.Right);
			this.ProgressBar1.Location = new System.Drawing.Point(202, 227);
			this.ProgressBar1.Name = "ProgressBar1";
			this.ProgressBar1.Size = new System.Drawing.Size(542, 20);
			this.ProgressBar1.Style = ProgressBarStyle.Marquee;
			this.ProgressBar1.TabIndex = 6;
			this.ProgressBar1.Visible = false;
			this.Timer1.Enabled = true;
			this.Timer1.Interval = 1000;
			this.ContextMenuStrip1.Items.AddRange(new ToolStripItem[]
			{
				this.CopyToolStripMenuItem,
				this.PastToolStripMenuItem,
				this.PopItOutToolStripMenuItem
			});
			this.ContextMenuStrip1.Name = "ContextMenuStrip1";
			this.ContextMenuStrip1.RenderMode = ToolStripRenderMode.Professional;
			this.ContextMenuStrip1.Size = new System.Drawing.Size(142, 70);
			this.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem";
			this.CopyToolStripMenuItem.ShortcutKeys = (Keys.Control | Keys.C);
			this.CopyToolStripMenuItem.Size = new System.Drawing.Size(141, 22);
			this.CopyToolStripMenuItem.Text = "Copy ";
			this.PastToolStripMenuItem.Name = "PastToolStripMenuItem";
			this.PastToolStripMenuItem.ShortcutKeys = (Keys.Control | Keys.V);
			this.PastToolStripMenuItem.Size = new System.Drawing.Size(141, 22);
			this.PastToolStripMenuItem.Text = "Paste";
			this.PopItOutToolStripMenuItem.Name = "PopItOutToolStripMenuItem";
			this.PopItOutToolStripMenuItem.Size = new System.Drawing.Size(141, 22);
			this.PopItOutToolStripMenuItem.Text = "Pop it Out ";
			this.WebBrowser1.ContextMenuStrip = this.ContextMenuStrip1;
			this.WebBrowser1.Dock = DockStyle.Fill;
			this.WebBrowser1.IsWebBrowserContextMenuEnabled = false;
			this.WebBrowser1.Location = new System.Drawing.Point(4, 31);
			this.WebBrowser1.MinimumSize = new System.Drawing.Size(20, 20);
			this.WebBrowser1.Name = "WebBrowser1";
			this.WebBrowser1.ScriptErrorsSuppressed = true;
			this.WebBrowser1.Size = new System.Drawing.Size(889, 255);
			this.WebBrowser1.TabIndex = 17;
			this.DecompGzip1.Location = new System.Drawing.Point(0, 0);
			this.DecompGzip1.Name = "DecompGzip1";
			this.DecompGzip1.Size = new System.Drawing.Size(77, 37);
			this.DecompGzip1.TabIndex = 0;
			this.MenuStrip1.Items.AddRange(new ToolStripItem[]
			{
				this.FileToolStripMenuItem
			});
			this.MenuStrip1.Location = new System.Drawing.Point(0, 0);
			this.MenuStrip1.Name = "MenuStrip1";
			this.MenuStrip1.Size = new System.Drawing.Size(897, 24);
			this.MenuStrip1.TabIndex = 18;
			this.MenuStrip1.Text = "MenuStrip1";
			this.MenuStrip1.Visible = false;
			this.FileToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[]
			{
				this.BuyToolStripMenuItem,
				this.SellToolStripMenuItem
			});
			this.FileToolStripMenuItem.Name = "FileToolStripMenuItem";
			this.FileToolStripMenuItem.Size = new System.Drawing.Size(35, 20);
			this.FileToolStripMenuItem.Text = "File";
			this.FileToolStripMenuItem.Visible = false;
			this.BuyToolStripMenuItem.Name = "BuyToolStripMenuItem";
			this.BuyToolStripMenuItem.ShortcutKeys = Keys.F1;
			this.BuyToolStripMenuItem.Size = new System.Drawing.Size(111, 22);
			this.BuyToolStripMenuItem.Text = "Buy";
			this.SellToolStripMenuItem.Name = "SellToolStripMenuItem";
			this.SellToolStripMenuItem.ShortcutKeys = Keys.F2;
			this.SellToolStripMenuItem.Size = new System.Drawing.Size(111, 22);
			this.SellToolStripMenuItem.Text = "Sell";
			this.ExBrowser1.IsWebBrowserContextMenuEnabled = false;
			this.ExBrowser1.Location = new System.Drawing.Point(202, 113);
			this.ExBrowser1.MinimumSize = new System.Drawing.Size(20, 20);
			this.ExBrowser1.Name = "ExBrowser1";
			this.ExBrowser1.Size = new System.Drawing.Size(250, 250);
			this.ExBrowser1.TabIndex = 9;
			this.ExBrowser1.Visible = false;
			this.ExBrowser2.IsWebBrowserContextMenuEnabled = false;
			this.ExBrowser2.Location = new System.Drawing.Point(0, 0);
			this.ExBrowser2.MinimumSize = new System.Drawing.Size(20, 20);
			this.ExBrowser2.Name = "ExBrowser2";
			this.ExBrowser2.Size = new System.Drawing.Size(250, 250);
			this.ExBrowser2.TabIndex = 0;
			this.UltraFormManager1.Form = this;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.AccessibleRole = AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.ForeColor = SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.Location = new System.Drawing.Point(0, 0);
			this._ClrDlg_UltraFormManager_Dock_Area_Top.Name = "_ClrDlg_UltraFormManager_Dock_Area_Top";
			this._ClrDlg_UltraFormManager_Dock_Area_Top.Size = new System.Drawing.Size(897, 31);
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.AccessibleRole = AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.ForeColor = SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 4;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.Location = new System.Drawing.Point(0, 286);
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.Name = "_ClrDlg_UltraFormManager_Dock_Area_Bottom";
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.Size = new System.Drawing.Size(897, 4);
			this._ClrDlg_UltraFormManager_Dock_Area_Left.AccessibleRole = AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.ForeColor = SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 4;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.Location = new System.Drawing.Point(0, 31);
			this._ClrDlg_UltraFormManager_Dock_Area_Left.Name = "_ClrDlg_UltraFormManager_Dock_Area_Left";
			this._ClrDlg_UltraFormManager_Dock_Area_Left.Size = new System.Drawing.Size(4, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Right.AccessibleRole = AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.ForeColor = SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 4;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.Location = new System.Drawing.Point(893, 31);
			this._ClrDlg_UltraFormManager_Dock_Area_Right.Name = "_ClrDlg_UltraFormManager_Dock_Area_Right";
			this._ClrDlg_UltraFormManager_Dock_Area_Right.Size = new System.Drawing.Size(4, 255);
			base.ClientSize = new System.Drawing.Size(897, 290);
			base.Controls.Add(this.MenuStrip1);
			base.Controls.Add(this.Label1);
			base.Controls.Add(this.ProgressBar1);
			base.Controls.Add(this.lblSession);
			base.Controls.Add(this.ExBrowser1);
			base.Controls.Add(this.WebBrowser1);
			base.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Left);
			base.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Right);
			base.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Top);
			base.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Bottom);
			base.MainMenuStrip = this.MenuStrip1;
			base.Name = "frmbrow6";
			this.Text = "frmbrow6";
			this.ContextMenuStrip1.ResumeLayout(false);
			this.MenuStrip1.ResumeLayout(false);
			this.MenuStrip1.PerformLayout();
			((ISupportInitialize)this.UltraFormManager1).EndInit();
			base.ResumeLayout(false);
			base.PerformLayout();
		}

		internal virtual Label lblSession
		{
			get
			{
				return this._lblSession;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._lblSession = value;
			}
		}

		internal virtual Label Label1
		{
			get
			{
				return this._Label1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Label1 = value;
			}
		}

		internal virtual ProgressBar ProgressBar1
		{
			get
			{
				return this._ProgressBar1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._ProgressBar1 = value;
			}
		}

		internal virtual Timer Timer1
		{
			get
			{
				return this._Timer1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Detaches Timer1_Tick from the old timer before attaching it to the new one, so
				// replacing the timer never leaves two timers driving the same count. A freshly
				// built delegate still removes the old subscription, because delegates to the same
				// method on the same object compare equal.
				EventHandler tickHandler = new EventHandler(this.Timer1_Tick);
				Timer timer = this._Timer1;
				if (timer != null)
				{
					timer.Tick -= tickHandler;
				}
				this._Timer1 = value;
				timer = this._Timer1;
				if (timer != null)
				{
					timer.Tick += tickHandler;
				}
			}
		}

		internal virtual exBrowser ExBrowser1
		{
			get
			{
				return this._ExBrowser1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Every standard NewWindow event from ExBrowser1 is cancelled. Its extended
				// new-window event goes to WebBrowser1_NewWindowExtended despite that handler's
				// name, so the URL rules there apply to pop-ups from ExBrowser1, not from
				// WebBrowser1.
				CancelEventHandler newWindowHandler = new CancelEventHandler(this.ExBrowser1_NewWindow);
				EventHandler<exBrowser.WebBrowserNewWindowExtendedEventArgs> newWindowExtendedHandler = new EventHandler<exBrowser.WebBrowserNewWindowExtendedEventArgs>(this.WebBrowser1_NewWindowExtended);
				exBrowser exBrowser = this._ExBrowser1;
				if (exBrowser != null)
				{
					exBrowser.NewWindow -= newWindowHandler;
					exBrowser.NewWindowExtended -= newWindowExtendedHandler;
				}
				this._ExBrowser1 = value;
				exBrowser = this._ExBrowser1;
				if (exBrowser != null)
				{
					exBrowser.NewWindow += newWindowHandler;
					exBrowser.NewWindowExtended += newWindowExtendedHandler;
				}
			}
		}

		/// <summary>
		/// Form-level handlers are attached here before InitializeComponent runs, and control
		/// handlers are attached by the property setters it calls, so all are in place before the
		/// form is shown.
		/// </summary>
		public frmbrow6()
		{
			this.FormClosed += new FormClosedEventHandler(this.frmbrow6_FormClosed);
			this.FormClosing += new FormClosingEventHandler(this.frmbrow6_FormClosing);
			base.KeyUp += new KeyEventHandler(this.frmbrow6_KeyUp);
			this.Load += new EventHandler(this.frmbrow6_Load);
			base.Paint += new PaintEventHandler(this.frmbrow6_Paint);
			base.Resize += new EventHandler(this.frmbrow6_Resize);
			this.InitializeComponent();
		}

		internal virtual ContextMenuStrip ContextMenuStrip1
		{
			get
			{
				return this._ContextMenuStrip1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._ContextMenuStrip1 = value;
			}
		}

		internal virtual ToolStripMenuItem CopyToolStripMenuItem
		{
			get
			{
				return this._CopyToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Each menu item setter moves its Click handler from the old item to the new one
				// in the same way the Timer1 setter moves Tick.
				EventHandler clickHandler = new EventHandler(this.CopyToolStripMenuItem_Click);
				ToolStripMenuItem item = this._CopyToolStripMenuItem;
				if (item != null)
				{
					item.Click -= clickHandler;
				}
				this._CopyToolStripMenuItem = value;
				item = this._CopyToolStripMenuItem;
				if (item != null)
				{
					item.Click += clickHandler;
				}
			}
		}

		internal virtual ToolStripMenuItem PastToolStripMenuItem
		{
			get
			{
				return this._PastToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler clickHandler = new EventHandler(this.PastToolStripMenuItem_Click);
				ToolStripMenuItem item = this._PastToolStripMenuItem;
				if (item != null)
				{
					item.Click -= clickHandler;
				}
				this._PastToolStripMenuItem = value;
				item = this._PastToolStripMenuItem;
				if (item != null)
				{
					item.Click += clickHandler;
				}
			}
		}

		internal virtual exBrowser ExBrowser2
		{
			get
			{
				return this._ExBrowser2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._ExBrowser2 = value;
			}
		}

		internal virtual ExtendedWebBrowser2.ExtendedWebBrowser WebBrowser1
		{
			get
			{
				return this._WebBrowser1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// DocumentCompleted is routed to WebBrowser11_DocumentCompleted and pop-up
				// requests to WebBrowser11_StartNewWindow, while navigation events go to
				// WebBrowser1_Navigating and WebBrowser1_Navigated.
				WebBrowserDocumentCompletedEventHandler documentCompletedHandler = new WebBrowserDocumentCompletedEventHandler(this.WebBrowser11_DocumentCompleted);
				EventHandler marginChangedHandler = new EventHandler(this.WebBrowser11_MarginChanged);
				WebBrowserNavigatedEventHandler navigatedHandler = new WebBrowserNavigatedEventHandler(this.WebBrowser1_Navigated);
				WebBrowserNavigatingEventHandler navigatingHandler = new WebBrowserNavigatingEventHandler(this.WebBrowser1_Navigating);
				CancelEventHandler newWindowHandler = new CancelEventHandler(this.WebBrowser11_NewWindow);
				EventHandler<ExtendedWebBrowser2.BrowserExtendedNavigatingEventArgs> startNewWindowHandler = new EventHandler<ExtendedWebBrowser2.BrowserExtendedNavigatingEventArgs>(this.WebBrowser11_StartNewWindow);
				ExtendedWebBrowser2.ExtendedWebBrowser browser = this._WebBrowser1;
				if (browser != null)
				{
					browser.DocumentCompleted -= documentCompletedHandler;
					browser.MarginChanged -= marginChangedHandler;
					browser.Navigated -= navigatedHandler;
					browser.Navigating -= navigatingHandler;
					browser.NewWindow -= newWindowHandler;
					browser.StartNewWindow -= startNewWindowHandler;
				}
				this._WebBrowser1 = value;
				browser = this._WebBrowser1;
				if (browser != null)
				{
					browser.DocumentCompleted += documentCompletedHandler;
					browser.MarginChanged += marginChangedHandler;
					browser.Navigated += navigatedHandler;
					browser.Navigating += navigatingHandler;
					browser.NewWindow += newWindowHandler;
					browser.StartNewWindow += startNewWindowHandler;
				}
			}
		}

		internal virtual gZip.DecompGzip DecompGzip1
		{
			get
			{
				return this._DecompGzip1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._DecompGzip1 = value;
			}
		}

		internal virtual ToolStripMenuItem PopItOutToolStripMenuItem
		{
			get
			{
				return this._PopItOutToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler clickHandler = new EventHandler(this.PopItOutToolStripMenuItem_Click);
				ToolStripMenuItem item = this._PopItOutToolStripMenuItem;
				if (item != null)
				{
					item.Click -= clickHandler;
				}
				this._PopItOutToolStripMenuItem = value;
				item = this._PopItOutToolStripMenuItem;
				if (item != null)
				{
					item.Click += clickHandler;
				}
			}
		}

		internal virtual MenuStrip MenuStrip1
		{
			get
			{
				return this._MenuStrip1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._MenuStrip1 = value;
			}
		}

		internal virtual ToolStripMenuItem FileToolStripMenuItem
		{
			get
			{
				return this._FileToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._FileToolStripMenuItem = value;
			}
		}

		internal virtual ToolStripMenuItem BuyToolStripMenuItem
		{
			get
			{
				return this._BuyToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler clickHandler = new EventHandler(this.BuyToolStripMenuItem_Click);
				ToolStripMenuItem item = this._BuyToolStripMenuItem;
				if (item != null)
				{
					item.Click -= clickHandler;
				}
				this._BuyToolStripMenuItem = value;
				item = this._BuyToolStripMenuItem;
				if (item != null)
				{
					item.Click += clickHandler;
				}
			}
		}

		internal virtual ToolStripMenuItem SellToolStripMenuItem
		{
			get
			{
				return this._SellToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler clickHandler = new EventHandler(this.SellToolStripMenuItem_Click);
				ToolStripMenuItem item = this._SellToolStripMenuItem;
				if (item != null)
				{
					item.Click -= clickHandler;
				}
				this._SellToolStripMenuItem = value;
				item = this._SellToolStripMenuItem;
				if (item != null)
				{
					item.Click += clickHandler;
				}
			}
		}

		internal virtual Infragistics.Win.UltraWinForm.UltraFormManager UltraFormManager1
		{
			get
			{
				return this._UltraFormManager1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._UltraFormManager1 = value;
			}
		}

		internal virtual Infragistics.Win.UltraWinForm.UltraFormDockArea _ClrDlg_UltraFormManager_Dock_Area_Left
		{
			get
			{
				return this.__ClrDlg_UltraFormManager_Dock_Area_Left;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__ClrDlg_UltraFormManager_Dock_Area_Left = value;
			}
		}

		internal virtual Infragistics.Win.UltraWinForm.UltraFormDockArea _ClrDlg_UltraFormManager_Dock_Area_Right
		{
			get
			{
				return this.__ClrDlg_UltraFormManager_Dock_Area_Right;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__ClrDlg_UltraFormManager_Dock_Area_Right = value;
			}
		}

		internal virtual Infragistics.Win.UltraWinForm.UltraFormDockArea _ClrDlg_UltraFormManager_Dock_Area_Top
		{
			get
			{
				return this.__ClrDlg_UltraFormManager_Dock_Area_Top;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__ClrDlg_UltraFormManager_Dock_Area_Top = value;
			}
		}

		internal virtual Infragistics.Win.UltraWinForm.UltraFormDockArea _ClrDlg_UltraFormManager_Dock_Area_Bottom
		{
			get
			{
				return this.__ClrDlg_UltraFormManager_Dock_Area_Bottom;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__ClrDlg_UltraFormManager_Dock_Area_Bottom = value;
			}
		}

		/// <summary>
		/// Refuses to close while Tag equals "frmManageWatchlist", compared case-insensitively as
		/// text. This also stops the Escape key and the Close calls in
		/// WebBrowser1_NewWindowExtended from closing the form.
		/// </summary>
		private void frmbrow6_FormClosing(object sender, FormClosingEventArgs e)
		{
			if (Operators.ConditionalCompareObjectEqual(base.Tag, "frmManageWatchlist", true))
			{
				e.Cancel = true;
			}
		}

		/// <summary>
		/// Makes this form the object that script in ExBrowser1's pages can call. Text is read
		/// here, so a caller must set it before the form loads, because InitializeComponent leaves
		/// it as "frmbrow6".
		/// </summary>
		private void frmbrow6_Load(object sender, EventArgs e)
		{
			this.ExBrowser1.ObjectForScripting = this;
			if (Operators.CompareString(this.Text, "Ticker", true) == 0)
			{
				base.Top = 0;
				base.Left = 0;
			}
		}

		private void frmbrow6_FormClosed(object sender, FormClosedEventArgs e)
		{
		}

		private void frmbrow6_FormClosing1(object sender, FormClosingEventArgs e)
		{
		}

		/// <summary>
		/// Escape closes the form unless FormClosing cancels the close.
		/// </summary>
		private void frmbrow6_KeyUp(object sender, KeyEventArgs e)
		{
			if (e.KeyData == Keys.Escape)
			{
				this.Close();
			}
		}

		private void frmbrow6_Load1(object sender, EventArgs e)
		{
		}

		private void frmbrow6_Paint(object sender, PaintEventArgs e)
		{
		}

		private void frmbrow6_Resize(object sender, EventArgs e)
		{
		}

		private void WebBrowser1_ControlAdded(object sender, ControlEventArgs e)
		{
		}

		/// <summary>
		/// Hides the loading label and bar at once instead of waiting for Timer1_Tick, then runs
		/// the resize handler with null arguments.
		/// </summary>
		private void WebBrowser1_DocumentCompleted(object sender, WebBrowserDocumentCompletedEventArgs e)
		{
			this.Label1.Visible = false;
			this.ProgressBar1.Visible = false;
			this.frmbrow6_Resize(null, null);
		}

		private void WebBrowser1_FileDownload(object sender, EventArgs e)
		{
		}

		private void WebBrowser1_HandleCreated(object sender, EventArgs e)
		{
		}

		/// <summary>
		/// Retitles the form after each page load from the text of a headline paragraph. For "FX
		/// Workspace" it first splits the cookie string, and any exception from that step, such as
		/// one caused by a missing document, is swallowed.
		/// </summary>
		private void WebBrowser11_DocumentCompleted(object sender, WebBrowserDocumentCompletedEventArgs e)
		{
			HtmlElement element;
			if (Operators.CompareString(this.Text, "FX Workspace", true) == 0)
			{
				string[] cookieParts;
				try
				{
					cookieParts = this.WebBrowser1.Document.Cookie.Split(new char[]
					{
						'='
					});
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
			}
			// html is overwritten by each element's OuterHtml in the loop. This initial value is
			// only used if the enumeration yields nothing.
			string html = this.WebBrowser1.DocumentText;
			IEnumerator enumerator = default(IEnumerator);
			try
			{
				// The enumerator is disposed in the finally block when it supports IDisposable,
				// including when the loop is left early by the break for the four fixed titles.
				enumerator = this.WebBrowser1.Document.All.GetEnumerator();
				while (enumerator.MoveNext())
				{
					element = (HtmlElement)enumerator.Current;
					html = element.OuterHtml;
					// Document.All yields every element, so ancestors whose OuterHtml contains the
					// headline paragraph can match too. Each qualifying match overwrites Name and
					// Text, so the last one in document order sets the title.
					if (Strings.InStr(html, "<P class=Headline>", CompareMethod.Text) > 0)
					{
						string[] pieces = html.Split(new char[]
						{
							'&'
						});
						// Only 2 to 4 '&'-separated pieces are accepted. For example, "<P
						// class=Headline>Accounts &gt; Statement</P>" splits into two pieces. The
						// last piece, "gt; Statement</P>", has "gt;" and "</P>" removed and is
						// trimmed, giving "Statement".
						if (pieces.Length > 1 & pieces.Length < 5)
						{
							string headline = pieces[pieces.Length - 1].Replace("gt;", "").Replace("</P>", "");
							// These four titles stop the scan at the first qualifying headline and
							// keep their names. They are compared case-insensitively, and "Gain
							// And Loss Tracking " must include its trailing space. Because Text is
							// replaced after a match, a form whose headline becomes one of these
							// titles stops being renamed on later loads.
							if (Operators.CompareString(this.Text, "Balance Sheet", true) == 0 | Operators.CompareString(this.Text, "Balances And Positions", true) == 0 | Operators.CompareString(this.Text, "Gain And Loss Tracking ", true) == 0 | Operators.CompareString(this.Text, "Profile Preferences", true) == 0)
							{
								break;
							}
							// For example, a last piece of "gt; Open Orders <span>1</span></P>"
							// becomes " Open Orders <span>1</span>" after the replacements, is cut
							// before its first '<', and is trimmed to "Open Orders". Dashes are
							// removed inside the text too, so "Buy - Sell" ends as "Buy  Sell"
							// with two spaces, because Trim only touches the ends.
							if (Strings.InStr(headline, "<", CompareMethod.Text) > 0)
							{
								headline = Strings.Left(headline, Strings.InStr(headline, "<", CompareMethod.Text) - 1);
							}
							headline = headline.Replace("-", "");
							headline = headline.Replace(">", "");
							this.Name = Strings.Trim(headline);
							this.Text = Strings.Trim(headline);
						}
					}
				}
			}
			finally
			{
				if (enumerator is IDisposable)
				{
					(enumerator as IDisposable).Dispose();
				}
			}
		}

		private void WebBrowser11_MarginChanged(object sender, EventArgs e)
		{
		}

		private void WebBrowser1_Navigating(object sender, WebBrowserNavigatingEventArgs e)
		{
			// Each navigation shows the loading label and bar until Timer1_Tick hides them, and is
			// kept as the address to return to after a login page.
			this.Timer1.Enabled = true;
			this.Label1.Visible = true;
			this.ProgressBar1.Visible = true;
			// The address is stored as soon as navigation starts, so LastIntendedURL holds the
			// target of the latest navigation whether or not that navigation completes.
			this.LastIntendedURL = e.Url.ToString();
		}

		/// <summary>
		/// Keeps the browser filling the form and visible after every navigation.
		/// </summary>
		private void WebBrowser1_Navigated(object sender, WebBrowserNavigatedEventArgs e)
		{
			this.WebBrowser1.Dock = DockStyle.Fill;
			this.WebBrowser1.Visible = true;
			// Landing on a URL that contains "login.php", in any case, sends the browser back to
			// LastIntendedURL. That Navigate call raises Navigating again, which restarts the
			// loading display and overwrites LastIntendedURL with the same address.
			if (Strings.InStr(1, e.Url.ToString(), "login.php", CompareMethod.Text) > 0)
			{
				this.WebBrowser1.Navigate(this.LastIntendedURL);
			}
		}

		/// <summary>
		/// Example: after a navigation enables the timer with count at 0, ticks raise the count to
		/// 1, 2, 3, 4 and 5. At 5, about five seconds later, the label and bar are hidden, the
		/// timer stops, and the count returns to 0.
		/// </summary>
		private void Timer1_Tick(object sender, EventArgs e)
		{
			this.count++;
			if (this.count >= 5)
			{
				this.Label1.Visible = false;
				this.ProgressBar1.Visible = false;
				this.Timer1.Enabled = false;
				this.count = 0;
			}
		}

		private void ExBrowser1_NewWindow(object sender, CancelEventArgs e)
		{
			e.Cancel = true;
		}

		private void WebBrowser1_NavigatingExtended(object sender, exBrowser.WebBrowserNavigatingExtendedEventArgs e)
		{
		}

		private void WebBrowser1_NewWindow(object sender, CancelEventArgs e)
		{
			e.Cancel = true;
		}

		/// <summary>
		/// Decides what a pop-up from ExBrowser1 does by testing its URL for case-insensitive
		/// substrings in a fixed order, and the first rule that matches wins. The
		/// "profilepreferences.php", "quote", "exchange.php", "shares_movement.php" and
		/// "funding_history.php" rules apply only when Text is "FX Workspace". The "pdf",
		/// "orionauth_client.php", "ota"/"cs.html"/"chart" and "news" rules apply to any window.
		/// </summary>
		private void WebBrowser1_NewWindowExtended(object sender, exBrowser.WebBrowserNewWindowExtendedEventArgs e)
		{
			this.ExBrowser1.ScriptErrorsSuppressed = true;
			// A new frmExtendNivagiting is created on every call, but only the final branch
			// navigates and shows it.
			frmExtendNivagiting frmExtendNivagiting = new frmExtendNivagiting();
			if (Strings.InStr(1, e.Url.ToString(), "profilepreferences.php", CompareMethod.Text) > 0 && Operators.CompareString(this.Text, "FX Workspace", true) == 0)
			{
				e.Cancel = true;
			}
			else
			{
				// In an "FX Workspace" window, a URL containing "quote" closes this form. In any
				// other window such a URL falls through to the later rules.
				if (Strings.InStr(1, e.Url.ToString(), "quote", CompareMethod.Text) > 0 && Operators.CompareString(this.Text, "FX Workspace", true) == 0)
				{
					this.Close();
					e.Cancel = true;
				}
				else
				{
					if (Strings.InStr(1, e.Url.ToString(), "exchange.php", CompareMethod.Text) > 0 && Operators.CompareString(this.Text, "FX Workspace", true) == 0)
					{
						e.Cancel = true;
					}
					else
					{
						if (Strings.InStr(1, e.Url.ToString(), "shares_movement.php", CompareMethod.Text) > 0 && Operators.CompareString(this.Text, "FX Workspace", true) == 0)
						{
							e.Cancel = true;
						}
						else
						{
							// PDF links are loaded into this form's hidden ExBrowser1. The
							// "pdf" test runs before the "funding_history.php" rule, so a URL
							// matching both is treated as a PDF.
							if (Strings.InStr(1, e.Url.ToString(), "pdf", CompareMethod.Text) > 0)
							{
								this.ExBrowser1.Navigate(e.Url);
								e.Cancel = true;
							}
							else
							{
								if (Strings.InStr(1, e.Url.ToString(), "funding_history.php", CompareMethod.Text) > 0 && Operators.CompareString(this.Text, "FX Workspace", true) == 0)
								{
									e.Cancel = true;
								}
								else
								{
									if (Strings.InStr(1, e.Url.ToString(), "orionauth_client.php", CompareMethod.Text) > 0)
									{
										e.Cancel = true;
									}
									else
									{
										// Substring tests match anywhere in the URL, so "ota" also
										// matches words such as "quota" or "rotate".
										if (Strings.InStr(1, e.Url.ToString(), "ota", CompareMethod.Text) > 0 | Strings.InStr(1, e.Url.ToString(), "cs.html", CompareMethod.Text) > 0 | Strings.InStr(1, e.Url.ToString(), "chart", CompareMethod.Text) > 0)
										{
											string[] urlParts = e.Url.ToString().Split(new char[]
											{
												'='
											});
											// Split always returns at least one element, so this
											// branch always closes the form before cancelling the
											// pop-up.
											if (urlParts.Length > 0)
											{
												this.Close();
											}
											e.Cancel = true;
										}
										else
										{
											if (Strings.InStr(1, e.Url.ToString(), "news", CompareMethod.Text) > 0)
											{
												e.Cancel = true;
												this.Close();
											}
											else
											{
												// Any other URL opens in the new frmExtendNivagiting
												// window. WebBrowser1 then reloads its current
												// address by navigating to it again, which restarts
												// the loading display.
												frmExtendNivagiting.ExBrowser1.Navigate(e.Url);
												frmExtendNivagiting.Show();
												this.WebBrowser1.Navigate(this.WebBrowser1.Url.ToString());
												e.Cancel = true;
											}
										}
									}
								}
							}
						}
					}
				}
			}
		}

		private void ExBrowser1_NewWindowExtended(object sender, exBrowser.WebBrowserNewWindowExtendedEventArgs e)
		{
		}

		/// <summary>
		/// Runs the Copy command on WebBrowser1's document, acting on its current selection.
		/// ExBrowser1 is not involved.
		/// </summary>
		private void CopyToolStripMenuItem_Click(object sender, EventArgs e)
		{
			this.WebBrowser1.Document.ExecCommand("Copy", false, DBNull.Value);
		}

		/// <summary>
		/// Runs the Paste command on WebBrowser1's document, into whatever element has focus there.
		/// </summary>
		private void PastToolStripMenuItem_Click(object sender, EventArgs e)
		{
			this.WebBrowser1.Document.ExecCommand("Paste", false, DBNull.Value);
		}

		private void WebBrowser11_NewWindow(object sender, CancelEventArgs e)
		{
		}

		/// <summary>
		/// Handles pop-ups requested by WebBrowser1. Every branch sets e.Cancel, so no new window
		/// opens from here, and the only visible effect is that PDF URLs load into the hidden
		/// ExBrowser1. The rule order matches WebBrowser1_NewWindowExtended, except that "quote"
		/// cancels for every title and nothing here closes this form.
		/// </summary>
		private void WebBrowser11_StartNewWindow(object sender, ExtendedWebBrowser2.BrowserExtendedNavigatingEventArgs e)
		{
			frmExtendNivagiting frmExtendNivagiting = new frmExtendNivagiting();
			// AutomationObject is set to a new window's browser Application before any rule runs.
			// Both helper forms are disposed at the end of every path.
			e.AutomationObject = RuntimeHelpers.GetObjectValue(frmExtendNivagiting.ExBrowser1.Application);
			this.ExBrowser1.ScriptErrorsSuppressed = true;
			frmExtendNivagiting frmExtendNivagiting2 = new frmExtendNivagiting();
			frmExtendNivagiting2.Icon = Master.frm.Icon;
			if (Strings.InStr(1, e.Url.ToString(), "profilepreferences.php", CompareMethod.Text) > 0 && Operators.CompareString(this.Text, "FX Workspace", true) == 0)
			{
				e.Cancel = true;
			}
			else
			{
				if (Strings.InStr(1, e.Url.ToString(), "quote", CompareMethod.Text) > 0)
				{
					if (Operators.CompareString(this.Text, "FX Workspace", true) == 0)
					{
						e.Cancel = true;
					}
					else
					{
						e.Cancel = true;
					}
				}
				else
				{
					if (Strings.InStr(1, e.Url.ToString(), "exchange.php", CompareMethod.Text) > 0 && Operators.CompareString(this.Text, "FX Workspace", true) == 0)
					{
						e.Cancel = true;
					}
					else
					{
						if (Strings.InStr(1, e.Url.ToString(), "shares_movement.php", CompareMethod.Text) > 0 && Operators.CompareString(this.Text, "FX Workspace", true) == 0)
						{
							e.Cancel = true;
						}
						else
						{
							if (Strings.InStr(1, e.Url.ToString(), "pdf", CompareMethod.Text) > 0)
							{
								this.ExBrowser1.Navigate(e.Url);
								e.Cancel = true;
							}
							else
							{
								if (Strings.InStr(1, e.Url.ToString(), "funding_history.php", CompareMethod.Text) > 0 && Operators.CompareString(this.Text, "FX Workspace", true) == 0)
								{
									e.Cancel = true;
								}
								else
								{
									if (Strings.InStr(1, e.Url.ToString(), "orionauth_client.php", CompareMethod.Text) > 0)
									{
										e.Cancel = true;
									}
									else
									{
										// Here "chart" cancels only when the URL lacks
										// "accountspopup.php". Such a URL falls to the final
										// branches, which cancel as well.
										if (Strings.InStr(1, e.Url.ToString(), "ota", CompareMethod.Text) > 0 | Strings.InStr(1, e.Url.ToString(), "cs.html", CompareMethod.Text) > 0 | (Strings.InStr(1, e.Url.ToString(), "chart", CompareMethod.Text) > 0 & Strings.InStr(1, e.Url.ToString(), "accountspopup.php", CompareMethod.Text) <= 0))
										{
											e.Cancel = true;
										}
										else
										{
											if (Strings.InStr(1, e.Url.ToString(), "accounthistory", CompareMethod.Text) > 0)
											{
												e.Cancel = true;
											}
											else
											{
												e.Cancel = true;
											}
										}
									}
								}
							}
						}
					}
				}
			}
			frmExtendNivagiting.Dispose();
			frmExtendNivagiting2.Dispose();
		}

		private void PopItBackToolStripMenuItem_Click(object sender, EventArgs e)
		{
		}

		/// <summary>
		/// Detaches an MDI child so it becomes a separate top-level window and relabels the item
		/// "Pop it Back". On a form with no MDI parent, only the label is reset, to "Pop it Out".
		/// </summary>
		private void PopItOutToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (base.MdiParent == null)
			{
				this.PopItOutToolStripMenuItem.Text = "Pop it Out";
			}
			else
			{
				base.MdiParent = null;
				this.PopItOutToolStripMenuItem.Text = "Pop it Back";
			}
		}

		/// <summary>
		/// Opens a separate frmConsol in buy mode. Any exception from setting it up or showing it
		/// is caught and discarded, so a failure leaves no trace.
		/// </summary>
		private void BuyToolStripMenuItem_Click(object sender, EventArgs e)
		{
			frmConsol frmConsol = new frmConsol();
			try
			{
				frmConsol.Text = "Buy";
				frmConsol.setBuyMode();
				frmConsol.Show();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// Works like the Buy item but in sell mode and without exception handling, so a failure
		/// here propagates out of the Click event.
		/// </summary>
		private void SellToolStripMenuItem_Click(object sender, EventArgs e)
		{
			frmConsol frmConsol = new frmConsol
			{
				Text = "Sell"
			};
			frmConsol.setSellMode();
			frmConsol.Show();
		}
	}
}
