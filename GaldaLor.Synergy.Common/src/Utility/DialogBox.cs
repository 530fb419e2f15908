/*
 * Wraps one WPF Window so that any UserControl can be shown as a fixed-size modal dialog sized to
 * the control's desired size. The constructor wires the Loaded and Closing handlers. Properties
 * set before Show decide the window style, the taskbar entry, and whether the system menu is
 * stripped once the window handle exists. Closing consults a static flag shared by every instance,
 * and Close and DialogCancelled set flags that callers can poll. Static helpers wrap the standard
 * save and open file pickers and return an empty string on cancel.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Interop;
using Microsoft.Win32;

namespace GaldaLor.Synergy.Common.Utility
{
    /// <summary>
    /// This class was designed to create a Window object that could act as a 
    /// dialog box inside WPF applications.  Currently created methods allow this
    /// dialog to be displayed.
    /// </summary>
	public class DialogBox
	{
	    /// <summary>
	    /// These are the Win32 GWL_STYLE index and WS_SYSMENU bit; clearing that bit removes the
	    /// title-bar system menu together with its close button.
	    /// </summary>
	    private const int GWLSTYLE = -16;
        private const int WSSYSMENU = 0x00080000;

        private Window dialogWindow;

        [DllImport("user32.dll", SetLastError = true)]
        private static extern int GetWindowLong(IntPtr ptr, int index);

        [DllImport("user32.dll")]
        private static extern int SetWindowLong(IntPtr ptr, int index, int newLong);

		/// <summary>
		/// Defaults are a single-border window with a taskbar entry and the close button kept.
		/// Change these before calling Show, which reads them.
		/// </summary>
		public DialogBox()
		{
			dialogWindow = new Window();
            dialogWindow.Loaded += new RoutedEventHandler(DialogWindow_Loaded);
            dialogWindow.Closing += new CancelEventHandler(DialogWindow_Closing);
            ToolWindowStyle = WindowStyle.SingleBorderWindow;
            ShowInTaskBar = true;
            HideClose = false;
		} // DialogBox

        /// <summary>
        /// The style change needs a native handle, and the handle exists once Loaded fires. The
        /// current style is read and written back with only WS_SYSMENU cleared.
        /// </summary>
        private void DialogWindow_Loaded(object sender, RoutedEventArgs e)
        {
            if (HideClose)
            {
                IntPtr hWnd = new WindowInteropHelper(dialogWindow).Handle;
                SetWindowLong(hWnd, GWLSTYLE, ((GetWindowLong(hWnd, GWLSTYLE)) & ~WSSYSMENU));
            }
        }

	    public WindowStyle ToolWindowStyle
	    {
            private get;
            set;
	    }

	    public bool ShowInTaskBar
	    {
            private get;
            set;
	    }

	    /// <summary>
	    /// Set only by DialogCancelled; callers poll it to learn that the user abandoned the
	    /// operation.
	    /// </summary>
	    public bool Cancelled
	    {
            get;
            set;
	    }

	    /// <summary>
	    /// Set by Close and by every Closing event, including one that AllowWindowClose cancels.
	    /// </summary>
	    public bool Closed
	    {
	        get;
	        set;
	    }

        public bool HideClose
        {
            get;
            set;
        }

        /// <summary>
        /// Shows the dialog containing a generic control with specified parameters
        /// </summary>
        /// <param name="view">UserControl to be displayed</param>
        /// <param name="title">The dialogs title</param>
        /// <param name="icon">Window's icon</param>
        /// <param name="owner">Which window owns this window</param>
        /// <param name="topMost">Whether the Window should always be on top</param>
        public void Show(UserControl view, string title, ImageSource icon, 
			Window owner, bool topMost = false)
        {
			try
			{
                //Need to measure the initial size of the view so that the dialog box is properly sized
                //  This fires the measure event for the control, allowing us to get the desired size of
				//  its content.  We do not want the control to fill to Infinity by setting a height or width
				//  value to Double.NaN
                view.Measure(new Size(9999, 9999));
                Size viewSize = view.DesiredSize;

				//The order of putting in the control content, setting the size, and setting the
				//  startup location is important in determining whether the dialog is centered relative
				//  to the other screen, if it has an owner.  Do not change.
                dialogWindow.Content = view;
				// Single-border windows get extra room for the title bar and borders, so a view
				// wanting 400 x 300 gets a 408 x 330 window. Other styles use the measured size
				// unchanged.
				if(this.ToolWindowStyle == WindowStyle.SingleBorderWindow)
				{
					dialogWindow.Height = viewSize.Height + 30;
					dialogWindow.Width = viewSize.Width + 8;
				}
				else
				{
					dialogWindow.Height = viewSize.Height;
					dialogWindow.Width = viewSize.Width;
				}
                dialogWindow.Icon = icon;
                dialogWindow.Owner = owner;
                dialogWindow.Topmost = topMost;
				dialogWindow.WindowStartupLocation = WindowStartupLocation.CenterScreen;

				dialogWindow.WindowStyle = this.ToolWindowStyle;
				dialogWindow.ShowInTaskbar = this.ShowInTaskBar;

				dialogWindow.ResizeMode = ResizeMode.NoResize;
                dialogWindow.Title = title;
                // Blocks until the window closes. Any exception raised in this method is caught
                // and only its message is shown, so the caller is not told that Show failed.
                dialogWindow.ShowDialog();
			}
			catch(Exception e)
			{
				MessageBox.Show(e.Message);
			}
        }

        /// <summary>
        /// Static, so a single AllowWindowClose(false) cancels closing for every DialogBox window
        /// in the process until it is allowed again.
        /// </summary>
        private static bool canClose = true;

        public static void AllowWindowClose(bool allowClose)
        {
            canClose = allowClose;
        } // AllowWindowClose

        void DialogWindow_Closing(object sender, CancelEventArgs e)
        {
            Closed = true;
            e.Cancel = !canClose;
        } // DialogWindow_Closing

        /// <summary>
        /// Opens a Save File Dialog
        /// </summary>
        /// <param name="title">the title of the file dialog</param>
        /// <param name="filter">the supported extensions "visio files | *.vsd<br />All Files|*.*"</param>
        /// <returns>String name of file created <br />empty string if cancelled</returns>
        public static string ShowSaveDialog(string title, string filter)
        {
            SaveFileDialog dlg = new SaveFileDialog();
            dlg.Title = title;
            dlg.Filter = filter;
            // AddExtension appends an extension when the typed name has none, and OverwritePrompt
            // asks before an existing file is replaced.
            dlg.AddExtension = true;
            dlg.OverwritePrompt = true;

            // ShowDialog returns a nullable bool, so comparing with true treats both false and
            // null as a cancel.
            if(dlg.ShowDialog() == true)
            {
                return dlg.FileName;
            }
            else
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// Same pattern as ShowSaveDialog, without the overwrite or extension options, and it
        /// returns only the single FileName.
        /// </summary>
        public static string OpenFileDialog(string title, string filter)
        {
            OpenFileDialog dlg = new OpenFileDialog();
            dlg.Title = title;
            dlg.Filter = filter;

            if (dlg.ShowDialog() == true)
            {
                return dlg.FileName;
            }
            else
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// Closes the object instance's current dialog window, it then appropriately 
        /// disposes of the dialog window reference
        /// </summary>
        public void Close()
        {
            // The window reference is dropped after closing, so a second Close does nothing and
            // this instance cannot show a dialog again.
            if (dialogWindow != null)
            {
                Closed = true;
                dialogWindow.Close();
                if (canClose)
                {
                    dialogWindow = null;
                }
            }
        }

		/// <summary>
		/// Notifies the object instance to stop operations because the user cancelled his action
		/// </summary>
		public void DialogCancelled()
		{
			//stop communications with calling views because the results are no longer needed
			Cancelled = true;
		}

	} /* END OF CLASS */

} /* END OF NAMESPACE */
