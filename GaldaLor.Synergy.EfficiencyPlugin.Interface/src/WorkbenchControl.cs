/*
 * Hosts the sizing tool's panels in tabs above a button bar and passes their requests on to the
 * host as events. Setting EfficiencyEngine gives the engine to each child panel and subscribes to
 * its error and hardware-failure events and to option edits. Any option edit clears the platform
 * selection, chooses the OS release from the version option and refreshes the dependent views.
 * Wizard requests come from the wizard button, from the use-case panel or from Alt+W caught in
 * ProcessKeyPreview, and all of them go through OnStartWizard.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.Runtime.InteropServices;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
	/// <summary>
	/// Provides a UserControl housing all the Efficiency Plugin controls.
	/// </summary>
	public partial class WorkbenchControl : UserControl
	{
		/// <summary>
		/// Create a new instance of the WorkbenchControl class.
		/// </summary>
		public WorkbenchControl()
		{
			InitializeComponent();

			// Passes the use-case panel's wizard request on, so the host only has to subscribe to
			// this control's StartWizard.
			useCasesPanel1.StartWizard += new StartWizardEventHandler(this.UseCasesPanel1_StartWizard);

			this.tabWorkbench.SelectedTab = this.tabUseCase;

		}

		/// <summary>
		/// Occurs when the wizard is to be started.
		/// </summary>
		public event StartWizardEventHandler StartWizard;

		/// <summary>
		/// Occurs when the user wants to export some information to a file.
		/// </summary>
		public event ExportToFileEventHandler ExportToFile;

		/// <summary>
		/// Occurs when the user wants to save the data.
		/// </summary>
		public event SaveToMyPortfolioEventHandler SaveToMyPortfolio;

		private EfficiencyEngine efficiencyEngine = null;

		/// <summary>
		/// Gets and sets the <see cref="EfficiencyEngine"/>.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public EfficiencyEngine EfficiencyEngine
		{
			get { return this.efficiencyEngine; }
			set
			{
				// The field is stored first because the Options line below reads it; value must
				// not be null, since that line dereferences it.
				this.efficiencyEngine = value;
				this.useCasesPanel1.EfficiencyEngine = value;
				this.poolsSitesPanel1.EfficiencyEngine = value;
				this.graphs1.EfficiencyEngine = value;
				this.solutionOptionsEditPanel1.Options = this.efficiencyEngine.Options;
				// The engine's bool goes straight to buttonBar1.Enabled, so false disables the bar
				// and true enables it.
				this.efficiencyEngine.IsExceptionOccurred += new Action<bool>(this.DisableButtonBar);
				this.efficiencyEngine.SiteHardwareDeterminationFailed += new SiteHardwareDeterminationFailedHandler(Engine_SiteHardwareDeterminationFailed);
				// The sender here is the options panel, not the engine, whatever the handler's
				// name says.
				this.solutionOptionsEditPanel1.PropertyChanged += new PropertyChangedEventHandler(EfficiencyEngine_PropertyChanged);
				//Initialize the release chooser
				PlatformModelRequest rel = new PlatformModelRequest();
				// At startup the release comes from a new request's EffectiveRelease, the same as
				// the "Auto" case below.
				OperatingSystemReleaseRow row = rel.EffectiveRelease;
				this.poolsSitesPanel1.PlatformSelectorControl.PlatformModelChooser.SelectedOperatingSystemRelease = row;

			}
		}

		void EfficiencyEngine_PropertyChanged(object sender, PropertyChangedEventArgs e)
		{
			// Every property change lands here, not only version changes, and it always drops
			// earlier platform picks before the release is chosen again.
			this.poolsSitesPanel1.PlatformSelectorControl.ClearSelections();
			// The comparison is case-sensitive: "Auto" uses the effective release, and any other
			// string, for example a version number, is looked up as an ONTAP release.
			if (this.solutionOptionsEditPanel1.Options.DataONTAPVersion.Equals("Auto"))
			{
				PlatformModelRequest rel = new PlatformModelRequest();
				OperatingSystemReleaseRow row = rel.EffectiveRelease;
				this.poolsSitesPanel1.PlatformSelectorControl.PlatformModelChooser.SelectedOperatingSystemRelease = row;
			}
			else
			{
				// select the version view
				this.poolsSitesPanel1.PlatformSelectorControl.PlatformModelChooser.SelectedOperatingSystemRelease =
					LazyDataManagerLoader.DataManager.OperatingSystemRelease.FindByFamilyAndVersion("ONTAP",
					this.solutionOptionsEditPanel1.Options.DataONTAPVersion);
			}
			// Asks for a new platform model only after the release is set, then redraws the
			// use-case grid so it shows the changed options.
			this.poolsSitesPanel1.PlatformSelectorControl.OnPlatformModelRequested();
			this.useCasesPanel1.UserCaseEditPanel.RefreshPropertyGrid();
		}

		/// <summary>
		/// Despite the method name, true enables the bar.
		/// </summary>
		private void DisableButtonBar(bool enable)
		{
			this.buttonBar1.Enabled = enable;
		}

		/// <summary>
		/// Handles the SiteHardwareDeterminationFailed event from the EfficiencyEngine.
		/// </summary>
		public void Engine_SiteHardwareDeterminationFailed(object sender, SiteHardwareDeterminationFailedEventArgs args)
		{
			MessageBox.Show("Site hardware determination failed. Sorry.");
		}

		protected override bool ProcessKeyPreview(ref System.Windows.Forms.Message m)
		{
			System.Windows.Forms.KeyEventArgs e = null;
			// Child controls will trap WM_CHAR, we are forced to trap WM_KEYDOWN and WM_KEYUP here instead:
			if (m.Msg != WM_CHAR && m.Msg != WM_SYSCHAR && m.Msg != WM_IME_CHAR)
			{
				// WParam holds the virtual key code, and OR-ing in the current modifiers gives,
				// for example, Keys.W | Keys.Alt for Alt+W.
				e = new KeyEventArgs((Keys)((int)(long)m.WParam | (int)ModifierKeys));
				if (m.Msg == WM_KEYDOWN || m.Msg == WM_SYSKEYDOWN)
					TrappedKeyDown(e);
				// Throws away the character messages already queued by this keystroke, so the
				// focused child never receives the 'w'.
				if (e.SuppressKeyPress)
				{
					this.RemovePendingMessages(WM_CHAR, WM_CHAR);
					this.RemovePendingMessages(WM_SYSCHAR, WM_SYSCHAR);
					this.RemovePendingMessages(WM_IME_CHAR, WM_IME_CHAR);
				}
				// Returning true stops the message before it reaches the child control.
				if (e.Handled) return e.Handled;
			}
			return base.ProcessKeyPreview(ref m);
		}

		/// <summary>
		/// Each PeekMessage call with remove set to 1 removes one matching message for this window,
		/// and the loop stops when none are left in the range.
		/// </summary>
		private void RemovePendingMessages(int msgMin, int msgMax)
		{
			// Reading Handle on a disposed control is not valid, so the method returns early.
			if (this.IsDisposed)
				return;
			MSG msg = new MSG();
			IntPtr hwnd = this.Handle;
			try
			{
				do
				{
				}
				while (WorkbenchControl.PeekMessage(ref msg, new HandleRef(this, hwnd), msgMin, msgMax, 1));
			}
			catch (Exception e) when (e is DllNotFoundException || e is EntryPointNotFoundException)
			{
				// Mono has no user32 message queue to drain.
			}
		}

		private void TrappedKeyDown(KeyEventArgs e)
		{
			if (e.Alt && e.KeyCode == Keys.W)
			{
				e.Handled = true;
				e.SuppressKeyPress = true;
				this.OnStartWizard(new StartWizardEventArgs());
			}
		}

		private void ButtonExportToFile_Click(object sender, EventArgs e)
		{
			// The bar stays disabled while the handlers run, and is enabled again afterwards even
			// if one of them throws.
			EnableForm(false);
			try
			{
				if (this.ExportToFile != null)
				{
					this.ExportToFile(this, new EventArgs());
				}
			}
			finally
			{
				EnableForm(true);
			}
		}

		private void ButtonWizard_Click(object sender, EventArgs e)
		{
			this.OnStartWizard(new StartWizardEventArgs());
		}

		private void UseCasesPanel1_StartWizard(object sender, StartWizardEventArgs e)
		{
			this.OnStartWizard(e);
		}

		private void OnStartWizard(StartWizardEventArgs e)
		{
			// With no subscribers, nothing happens.
			if (this.StartWizard != null)
			{
				this.StartWizard(this, e);
			}
		}

		#region Win32 API

		const int WM_KEYDOWN = 0x0100;
		const int WM_SYSKEYDOWN = 0x0104;
		const int WM_CHAR = 0x0102;
		const int WM_SYSCHAR = 0x0106;
		const int WM_IME_CHAR = 0x0286;
		[DllImport("user32.dll", CharSet = CharSet.Auto)]
		private static extern bool PeekMessage([In, Out] ref MSG msg, HandleRef hwnd, int msgMin, int msgMax, int remove);
		/// <summary>
		/// The fields follow the Win32 MSG order, so PeekMessage can fill the struct through
		/// marshalling.
		/// </summary>
		[StructLayout(LayoutKind.Sequential)]
		struct MSG
		{
			public IntPtr hwnd;
			public int message;
			public IntPtr wParam;
			public IntPtr lParam;
			public int time;
			public int pointX;
			public int pointY;
		}
		#endregion
		
		private void ButtonSaveData_Click(object sender, EventArgs e)
		{
			if (SaveToMyPortfolio != null)
			{
				// The clicked button, not this control, is passed as sender; Save and Save As
				// raise the same event.
				SaveToMyPortfolio(sender, new EventArgs());
			}
		}
		
		private void SaveAs_Click(object sender, EventArgs e)
		{
			if (SaveToMyPortfolio != null)
			{
				SaveToMyPortfolio(sender, new EventArgs());
			}
		}

		private void EnableForm(bool enable)
		{
			buttonBar1.Enabled = enable;
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

	}

}
