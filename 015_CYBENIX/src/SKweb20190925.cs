/*
 * Two Windows Forms browser windows, each with one browser control filling the client area inside
 * a border of four Infragistics dock areas tied to a form manager. frmSKbrow hosts an ActiveX
 * browser whose saved state comes from the form's resources. Its AxWebBrowser1 property setter
 * moves the BeforeNavigate2 and Enter handlers onto whichever control is assigned. frmSKweb
 * derives from frmbrow6 and hosts an ExtendedWebBrowser with its context menu turned off and
 * script errors suppressed.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Net.NetworkInformation;
using System.Runtime.CompilerServices;
using System.Runtime.ConstrainedExecution;
using System.Windows.Forms;
using Infragistics.Win.UltraWinForm;
using SHDocVw;
using AxSHDocVw;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace CYBENIX
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class frmSKbrow : System.Windows.Forms.Form
	{

		//Form overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// The finally block runs base.Dispose even when disposing the component container
			// throws.
			try
			{
				// components is only assigned in InitializeComponent, so it can be null if
				// disposal happens before that call completes.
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

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// The layout sizes add up to the client size: 4 + 911 + 4 = 919 wide and 31 + 493 + 4 =
		/// 528 high. That gives a 31-pixel top area, 4-pixel side and bottom areas, and the filled
		/// browser between them.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSKbrow));
			this.AxWebBrowser1 = new AxSHDocVw.AxWebBrowser();
			this.UltraFormManager1 = new Infragistics.Win.UltraWinForm.UltraFormManager(this.components);
			this._ClrDlg_UltraFormManager_Dock_Area_Top = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this._ClrDlg_UltraFormManager_Dock_Area_Left = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this._ClrDlg_UltraFormManager_Dock_Area_Right = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			((System.ComponentModel.ISupportInitialize)(this.AxWebBrowser1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.UltraFormManager1)).BeginInit();
			this.SuspendLayout();
			this.AxWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.AxWebBrowser1.Enabled = true;
			this.AxWebBrowser1.Location = new System.Drawing.Point(4, 31);
			this.AxWebBrowser1.OcxState = (System.Windows.Forms.AxHost.State)resources.GetObject("AxWebBrowser1.OcxState");
			this.AxWebBrowser1.Size = new System.Drawing.Size(911, 493);
			this.AxWebBrowser1.TabIndex = 0;
			this.UltraFormManager1.Form = this;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.Location = new System.Drawing.Point(0, 0);
			this._ClrDlg_UltraFormManager_Dock_Area_Top.Name = "_ClrDlg_UltraFormManager_Dock_Area_Top";
			this._ClrDlg_UltraFormManager_Dock_Area_Top.Size = new System.Drawing.Size(919, 31);
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 4;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.Location = new System.Drawing.Point(0, 524);
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.Name = "_ClrDlg_UltraFormManager_Dock_Area_Bottom";
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.Size = new System.Drawing.Size(919, 4);
			this._ClrDlg_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 4;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.Location = new System.Drawing.Point(0, 31);
			this._ClrDlg_UltraFormManager_Dock_Area_Left.Name = "_ClrDlg_UltraFormManager_Dock_Area_Left";
			this._ClrDlg_UltraFormManager_Dock_Area_Left.Size = new System.Drawing.Size(4, 493);
			this._ClrDlg_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 4;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.Location = new System.Drawing.Point(915, 31);
			this._ClrDlg_UltraFormManager_Dock_Area_Right.Name = "_ClrDlg_UltraFormManager_Dock_Area_Right";
			this._ClrDlg_UltraFormManager_Dock_Area_Right.Size = new System.Drawing.Size(4, 493);

			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(919, 528);
			this.Controls.Add(this.AxWebBrowser1);
			this.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Left);
			this.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Right);
			this.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Top);
			this.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Bottom);
			this.Name = "frmSKbrow";
			this.ShowIcon = false;
			this.Text = "frmSKbrow";
			((System.ComponentModel.ISupportInitialize)(this.AxWebBrowser1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.UltraFormManager1)).EndInit();
			this.ResumeLayout(false);

		}
		private AxSHDocVw.AxWebBrowser _AxWebBrowser1;

		/// <summary>
		/// The setter first removes both handlers from the old control, then adds them to the new
		/// one. Replacing the control therefore never leaves a handler subscribed twice or attached
		/// to a discarded instance. The -= calls work because delegates built from the same
		/// instance method compare equal.
		/// </summary>
		public virtual AxSHDocVw.AxWebBrowser AxWebBrowser1 {
			get { return _AxWebBrowser1; }
			// Synchronized makes the setter lock on the form instance, so two threads assigning
			// the control cannot interleave the unsubscribe and subscribe steps.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2EventHandler BeforeNavigate2EventHandler = AxWebBrowser1_BeforeNavigate2;
				EventHandler EnterEventHandler = AxWebBrowser1_Enter;
				if (_AxWebBrowser1 != null)
				{
					_AxWebBrowser1.BeforeNavigate2 -= BeforeNavigate2EventHandler;
					_AxWebBrowser1.Enter -= EnterEventHandler;
				}
				_AxWebBrowser1 = value;
				if (_AxWebBrowser1 != null)
				{
					_AxWebBrowser1.BeforeNavigate2 += BeforeNavigate2EventHandler;
					_AxWebBrowser1.Enter += EnterEventHandler;
				}
			}
		}

		private Infragistics.Win.UltraWinForm.UltraFormManager _UltraFormManager1;

		internal virtual Infragistics.Win.UltraWinForm.UltraFormManager UltraFormManager1 {
			get { return _UltraFormManager1; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { _UltraFormManager1 = value; }
		}
		private Infragistics.Win.UltraWinForm.UltraFormDockArea __ClrDlg_UltraFormManager_Dock_Area_Left;

		internal virtual Infragistics.Win.UltraWinForm.UltraFormDockArea _ClrDlg_UltraFormManager_Dock_Area_Left {
			get { return __ClrDlg_UltraFormManager_Dock_Area_Left; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { __ClrDlg_UltraFormManager_Dock_Area_Left = value; }
		}
		private Infragistics.Win.UltraWinForm.UltraFormDockArea __ClrDlg_UltraFormManager_Dock_Area_Right;

		internal virtual Infragistics.Win.UltraWinForm.UltraFormDockArea _ClrDlg_UltraFormManager_Dock_Area_Right {
			get { return __ClrDlg_UltraFormManager_Dock_Area_Right; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { __ClrDlg_UltraFormManager_Dock_Area_Right = value; }
		}
		private Infragistics.Win.UltraWinForm.UltraFormDockArea __ClrDlg_UltraFormManager_Dock_Area_Top;

		internal virtual Infragistics.Win.UltraWinForm.UltraFormDockArea _ClrDlg_UltraFormManager_Dock_Area_Top {
			get { return __ClrDlg_UltraFormManager_Dock_Area_Top; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { __ClrDlg_UltraFormManager_Dock_Area_Top = value; }
		}
		private Infragistics.Win.UltraWinForm.UltraFormDockArea __ClrDlg_UltraFormManager_Dock_Area_Bottom;

		internal virtual Infragistics.Win.UltraWinForm.UltraFormDockArea _ClrDlg_UltraFormManager_Dock_Area_Bottom {
			get { return __ClrDlg_UltraFormManager_Dock_Area_Bottom; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			set { __ClrDlg_UltraFormManager_Dock_Area_Bottom = value; }
		}
		public frmSKbrow()
		{
			// Load is subscribed before InitializeComponent, so the handler is in place before any
			// control exists.
			this.Load += frmSKbrow_Load;
			this.InitializeComponent();
		}


		private void WebBrowser1_Navigating(object sender, System.Windows.Forms.WebBrowserNavigatingEventArgs e)
		{
			return;
		}

		private void frmSKbrow_Load(object sender, System.EventArgs e)
		{
			return;
		}

		private void ExBrowser1_DocumentCompleted(object sender, System.Windows.Forms.WebBrowserDocumentCompletedEventArgs e)
		{
			return;
		}

		private void AxWebBrowser1_BeforeNavigate2(object sender, DWebBrowserEvents2_BeforeNavigate2Event e)
		{
		}

		private void AxWebBrowser1_Enter(object sender, System.EventArgs e)
		{
		}

	}

	/// <summary>
	/// The client size of 897 by 403 again equals 4 + 889 + 4 by 31 + 368 + 4. The closing
	/// SetChildIndex calls each move a control to index 0 in turn, which leaves WebBrowser1 at
	/// index 0. Docking lays out higher indexes first, so the Fill browser takes whatever space the
	/// dock areas leave.
	/// </summary>
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class frmSKweb : frmbrow6
	{

		//Form overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.WebBrowser1 = new ExtendedWebBrowser2.ExtendedWebBrowser();
			this.UltraFormManager1 = new Infragistics.Win.UltraWinForm.UltraFormManager(this.components);
			this._ClrDlg_UltraFormManager_Dock_Area_Top = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this._ClrDlg_UltraFormManager_Dock_Area_Left = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			this._ClrDlg_UltraFormManager_Dock_Area_Right = new Infragistics.Win.UltraWinForm.UltraFormDockArea();
			((System.ComponentModel.ISupportInitialize)(this.UltraFormManager1)).BeginInit();
			this.SuspendLayout();
			this.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.WebBrowser1.IsWebBrowserContextMenuEnabled = false;
			this.WebBrowser1.Location = new System.Drawing.Point(4, 55);
			this.WebBrowser1.MinimumSize = new System.Drawing.Size(20, 20);
			this.WebBrowser1.Name = "WebBrowser1";
			this.WebBrowser1.ScriptErrorsSuppressed = true;
			this.WebBrowser1.Size = new System.Drawing.Size(889, 344);
			this.WebBrowser1.TabIndex = 17;
			this.UltraFormManager1.Form = this;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Top.Location = new System.Drawing.Point(0, 0);
			this._ClrDlg_UltraFormManager_Dock_Area_Top.Name = "_ClrDlg_UltraFormManager_Dock_Area_Top";
			this._ClrDlg_UltraFormManager_Dock_Area_Top.Size = new System.Drawing.Size(897, 31);
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 4;
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.Location = new System.Drawing.Point(0, 399);
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.Name = "_ClrDlg_UltraFormManager_Dock_Area_Bottom";
			this._ClrDlg_UltraFormManager_Dock_Area_Bottom.Size = new System.Drawing.Size(897, 4);
			this._ClrDlg_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 4;
			this._ClrDlg_UltraFormManager_Dock_Area_Left.Location = new System.Drawing.Point(0, 31);
			this._ClrDlg_UltraFormManager_Dock_Area_Left.Name = "_ClrDlg_UltraFormManager_Dock_Area_Left";
			this._ClrDlg_UltraFormManager_Dock_Area_Left.Size = new System.Drawing.Size(4, 368);
			this._ClrDlg_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(191, 219, 255);
			this._ClrDlg_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.FormManager = this.UltraFormManager1;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 4;
			this._ClrDlg_UltraFormManager_Dock_Area_Right.Location = new System.Drawing.Point(893, 31);
			this._ClrDlg_UltraFormManager_Dock_Area_Right.Name = "_ClrDlg_UltraFormManager_Dock_Area_Right";
			this._ClrDlg_UltraFormManager_Dock_Area_Right.Size = new System.Drawing.Size(4, 368);
			this.ClientSize = new System.Drawing.Size(897, 403);
			this.Controls.Add(this.WebBrowser1);
			this.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Left);
			this.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Right);
			this.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Top);
			this.Controls.Add(this._ClrDlg_UltraFormManager_Dock_Area_Bottom);
			this.Name = "frmSKweb";
			this.Controls.SetChildIndex(this._ClrDlg_UltraFormManager_Dock_Area_Bottom, 0);
			this.Controls.SetChildIndex(this._ClrDlg_UltraFormManager_Dock_Area_Top, 0);
			this.Controls.SetChildIndex(this._ClrDlg_UltraFormManager_Dock_Area_Right, 0);
			this.Controls.SetChildIndex(this._ClrDlg_UltraFormManager_Dock_Area_Left, 0);
			this.Controls.SetChildIndex(this.WebBrowser1, 0);
			((System.ComponentModel.ISupportInitialize)(this.UltraFormManager1)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}

		public frmSKweb()
		{
			// frmSKweb sets up only its own controls here; any Load handling comes from frmbrow6.
			this.InitializeComponent();
		}

	}
}
