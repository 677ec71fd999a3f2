/*
 * A Windows Forms window with a tray icon that shows the program's messages in a read-only text
 * box, with a status line and a progress bar. Background threads call the public Show and Progress
 * methods. These marshal to the UI thread through the five delegate fields, and the private
 * methods update the controls there. The tray icon changes with each message's AppStates value,
 * and a balloon tip repeats the message while the window is hidden. The window's position, size,
 * state and the hide-when-minimized choice are read from user settings on Load and saved on
 * closing. A second constructor turns the form into an error display when startup fails.
 */
using System;
using System.IO;
using System.Reflection;
using System.Diagnostics;
using System.Drawing;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Configuration;
using PELVORIO;

namespace TBXFer
{
	public class frmMessage : Form
	{
        private Timer UpdateTimer = new Timer();
        /// <summary>
        /// True only for the exception constructor. It switches off the extra class style, the
        /// saved-settings handling and the tray icon and menu.
        /// </summary>
        private bool m_InitFailed = false;
        /// <summary>
        /// Shared by both "Hide when minimized" menu items and by the Resize and Shown handlers. It
        /// starts as true and is replaced from settings on Load.
        /// </summary>
        private bool m_hideWhenMinimized;

		public enum AppStates {OK, RuntimeError, ConnectionError};
		public delegate void FormText (string message, bool clear, AppStates appState);
		public delegate void BalloonTip (string message);
		public delegate void StatusText (string message);
		public delegate void ProgressVisible(bool show);
		public delegate void ProgressValue(int percent);
		
		public FormText formTextDelegate;
		public BalloonTip balloonTipDelegate;
		public StatusText statusTextDelegate;
		public ProgressVisible progressVisibleDelegate;
		public ProgressValue progressValueDelegate;
		
		/// <summary>
		/// When true, an OK message shows the update tray icon instead of the plain connect icon.
		/// </summary>
		public bool UpdateAvailable = false;
		
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.NotifyIcon notifyMessage;
		private System.Windows.Forms.ContextMenuStrip notifyMenu;
		private System.Windows.Forms.ToolStripMenuItem hideNotifyMenuItem;
		private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
		private System.Windows.Forms.ToolStripMenuItem openNotifyMenuItem;
		private System.Windows.Forms.ToolStripMenuItem exitNotifyMenuItem;
		private System.Windows.Forms.StatusStrip statusMessage;
		private System.Windows.Forms.ToolStripStatusLabel statusMsg;
		private System.Windows.Forms.ToolStripProgressBar statusProgress;
		private System.Windows.Forms.TextBox txtMessage;
		private System.Windows.Forms.MenuStrip menuMessage;
		private System.Windows.Forms.ToolStripMenuItem fileMenuItem;
		private System.Windows.Forms.ToolStripMenuItem exitMenuItem;
		private System.Windows.Forms.ToolStripMenuItem viewMenuItem;
		private System.Windows.Forms.ToolStripMenuItem hideMenuItem;
		private System.Windows.Forms.ToolStripMenuItem testMenuItem;
		private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
		private System.Windows.Forms.ToolStripMenuItem testNotifyMenuItem;
		private System.Windows.Forms.ToolStripSeparator toolStripSeparator3;
		private System.Windows.Forms.ToolStripMenuItem helpMenuItem;
		private System.Windows.Forms.ToolStripMenuItem resourceCenterToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem supportFormToolStripMenuItem;

		/// <summary>
		/// The title is built from the assembly's name and version. The delegates are created
		/// before ShowMainMessage because it may invoke them when called off the UI thread.
		/// </summary>
		public frmMessage(string message, AppStates appState)
		{			
			InitializeComponent();

            this.Text = string.Format(TBGlobals.MESSAGE_TITLE, this.GetType().Assembly.GetName().Name, this.GetType().Assembly.GetName().Version.ToString());

            m_hideWhenMinimized = true;

			formTextDelegate = new FormText(this.formTextMethod);
			balloonTipDelegate = new BalloonTip(this.balloonTipMethod);
			statusTextDelegate = new StatusText(this.statusTextMethod);
			progressVisibleDelegate = new ProgressVisible(this.progressVisibleMethod);
			progressValueDelegate = new ProgressValue(this.progressValueMethod);

 			ShowMainMessage(message, true, appState);
		}

		public frmMessage(Exception ex)
		{
			// Set before InitializeComponent so every later check, including CreateParams when the
			// handle is created, already sees the failed state.
			m_InitFailed = true;

			InitializeComponent();

            this.Text = string.Format(TBGlobals.MESSAGE_TITLE, this.GetType().Assembly.GetName().Name, this.GetType().Assembly.GetName().Version.ToString());

            m_hideWhenMinimized = true;

			// Starts with the init-failed text, then appends the exception and each inner
			// exception in turn, walking down the chain until InnerException is null.
			System.Text.StringBuilder msg = new System.Text.StringBuilder();
			msg.AppendLine(TBGlobals.MSG_SERVICE_INIT_FAILED);
			msg.AppendLine(ex.ToString());
			
			while (ex.InnerException != null)
			{
				msg.AppendLine(ex.InnerException.ToString());
				ex = ex.InnerException;
			}
			
			ShowMainMessage(msg.ToString(), true, AppStates.ConnectionError);
			
			// The error form shows only the message text, so the tray icon and main menu are
			// hidden.
			notifyMessage.Visible = false;
			menuMessage.Visible = false;
			
			msg.Clear(); msg = null;
			GC.Collect();
		}
		
		protected override CreateParams CreateParams
		{
			get 
			{				
				CreateParams createParams = base.CreateParams;
				// Only the normally started form adds NativeConstants.CS_NOCLOSE to the
				// window-class style. The error form keeps the default style.
				if (!m_InitFailed)
				{
					createParams.ClassStyle |= (int)NativeConstants.CS_NOCLOSE;
				}
				return createParams;
			} 
		}
		
		#region Form Events
		
		private void frmMessage_Load(object sender, System.EventArgs e)
		{
			try
			{
                TBXFer.Properties.Settings settings = TBXFer.Properties.Settings.Default;
				// Empty saved values keep the designer's location and size. For the error form,
				// WindowState and the hide flag are not loaded, so it opens normally.
				if (settings.Location != Point.Empty) this.Location = settings.Location;
				if (settings.Size != Size.Empty) this.Size = settings.Size;
				
				if (!m_InitFailed)
				{
					m_hideWhenMinimized = settings.HideWhenMinimized;
					this.WindowState = (FormWindowState)settings.WindowState;
				}
			}
			catch (ConfigurationException ex)
			{
                // Deletes the file named by the exception, then moves to its inner exception only
                // when that type derives directly from ConfigurationException. Otherwise the loop
                // ends.
                while (ex != null)
                {
                    if (File.Exists(ex.Filename)) File.Delete(ex.Filename);
                    if (ex.InnerException != null && ex.InnerException.GetType().BaseType == typeof(ConfigurationException))
                        ex = (ConfigurationException)ex.InnerException;
                    else
                        ex = null;
                }
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message, TBGlobals.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}
		
		private void frmMessage_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
		{
			try
			{
				if (!m_InitFailed)
				{
					// When minimized or maximized, RestoreBounds is saved instead of the current
					// bounds, so the next Load places the window at its normal size.
					if (this.WindowState == FormWindowState.Normal)
					{
						TBXFer.Properties.Settings.Default.Location = this.Location;
						TBXFer.Properties.Settings.Default.Size = this.Size;
					}
					else
					{
						TBXFer.Properties.Settings.Default.Location = this.RestoreBounds.Location;
						TBXFer.Properties.Settings.Default.Size = this.RestoreBounds.Size;
					}
					
					TBXFer.Properties.Settings.Default.WindowState = (int)this.WindowState;
					TBXFer.Properties.Settings.Default.HideWhenMinimized = m_hideWhenMinimized;
					
					// Any failure while saving is swallowed so closing is never blocked.
					TBXFer.Properties.Settings.Default.Save();
				}
			}
			catch (Exception) {}
		}
		
		private void frmMessage_Resize(object sender, System.EventArgs e)
		{
			if (this.WindowState == FormWindowState.Minimized && m_hideWhenMinimized) this.Hide();
		}
		
		private void frmMessage_Shown(object sender, System.EventArgs e)
		{
			// Repeats the Resize check because a minimized WindowState loaded in Load should hide
			// the window once it first appears.
			if (this.WindowState == FormWindowState.Minimized && m_hideWhenMinimized) this.Hide();
		}
		
		#endregion
		
		#region Menu Events

		private void exitMenuItem_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}
		
		/// <summary>
		/// Both menus show the same flag, so each one refreshes its check mark from the field as it
		/// opens.
		/// </summary>
		private void viewMenuItem_Opening(object sender, System.EventArgs e)
		{
			hideMenuItem.Checked = this.m_hideWhenMinimized;
		}

		private void notifyMenu_Opening(object sender, CancelEventArgs e)
		{
			hideNotifyMenuItem.Checked = this.m_hideWhenMinimized;
		}

		private void hideWhenMinimizedMenuItem_Click(object sender, System.EventArgs e)
		{
			// Both items use CheckOnClick, so Checked already holds the new value when Click runs.
			m_hideWhenMinimized = ((ToolStripMenuItem) sender).Checked;
			
			// Applies the change at once if the window is currently minimized, instead of waiting
			// for the next Resize.
			if (this.WindowState == FormWindowState.Minimized)
			{
				if (m_hideWhenMinimized)
					this.Hide();
				else
					this.Show();
			}
		}

		private void openNotifyMenuItem_Click(object sender, System.EventArgs e)
		{
			this.Show();
			this.WindowState = FormWindowState.Normal;
		}

		private void testMenuItem_Click(object sender, System.EventArgs e)
		{
			TBORuntimeService tboService = null;
			OpInfo opInfo;
	
			try
			{
				// The test uses the Test operation type, the nil GUID as user and the public
				// service key.
				opInfo = new OpInfo();
				opInfo.opType = OpTypes.Test;
				opInfo.userId = Guid.Parse(TBGlobals.NIL_GUID);
				opInfo.Key = TBGlobals.TBOPublicService_KEY;

				tboService = new TBORuntimeService(opInfo);
				// Clears the text and shows the endpoint address before connecting, so the address
				// is visible even if TestConnect throws.
				ShowMainMessage(TBGlobals.MSG_CONNECTING_TBO_SERVICE + tboService.Endpoint.Address.ToString(), true, AppStates.OK);

                bool bSuccess = tboService.TestConnect(opInfo.Key);
                ShowDetailMessage(TBGlobals.MSG_CONNECT_TB_SERVICE_STATUS + (bSuccess ? TBGlobals.ENVMSG_CONNECT_SUCCESS : TBGlobals.ENVMSG_CONNECT_FAILED), AppStates.OK);
			}
			catch (Exception ex)
			{
				ShowDetailMessage(TBGlobals.MSG_CONNECT_TB_SERVICE_FAILED + ex.Message, AppStates.ConnectionError);
			}
			finally
			{
				// A faulted channel is aborted instead of closed, because in WCF Close on a
				// faulted channel throws.
				if (tboService != null)
				{
					if (tboService.State == System.ServiceModel.CommunicationState.Faulted)
						tboService.Abort();
					else
						tboService.Close();
				}
				
				tboService = null;
				opInfo = null;
				
				GC.Collect();
			}
		}
		
		#endregion
		
		#region Notify Icon Events

		private void notifyMessage_DoubleClick(object sender, System.EventArgs e)
		{
			this.Show();
			this.WindowState = FormWindowState.Normal;
		}
		
		#endregion
		
		#region Public Methods

		/// <summary>
		/// Replaces the text when clear is true, otherwise appends it on a new line. The status
		/// line is reset to the ready text. A balloon tip is shown only while the window is
		/// minimized and hidden.
		/// </summary>
		public void ShowMainMessage(string message, bool clear, AppStates appState)
		{			
			try
			{
				// From a worker thread each update goes through Invoke, which blocks until the UI
				// thread has run it. On the UI thread the same methods are called directly.
				if (this.InvokeRequired)
				{
					this.Invoke(formTextDelegate, new object[] { message, clear, appState });
					this.Invoke(statusTextDelegate, new object[] { TBGlobals.MSG_READY });
	
					if (this.WindowState == FormWindowState.Minimized && m_hideWhenMinimized)
					{
						this.Invoke(balloonTipDelegate, new object[] { message });
					}
				}
				else
				{
					formTextMethod(message, clear, appState);
					statusTextMethod(TBGlobals.MSG_READY);
	
					if (this.WindowState == FormWindowState.Minimized && m_hideWhenMinimized)
					{
						balloonTipMethod(message);
					}
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}
		}

		/// <summary>
		/// Always appends (clear is false) and leaves the status line and balloon tip untouched.
		/// </summary>
		public void ShowDetailMessage(string message, AppStates appState)
		{			
			try
			{
				if (this.InvokeRequired)
				{
					this.Invoke(formTextDelegate, new object[] { message, false, appState });
				}
				else
				{
					formTextMethod(message, false, appState);
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}
		}
		
		public void ShowStatusMessage(string message)
		{
			try
			{
				if (this.InvokeRequired)
				{
					this.Invoke(statusTextDelegate, new object[] { message });
				}
				else
				{
					statusTextMethod(message);
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}
		}
		
		public void DisplayProgress(bool show)
		{
			try
			{
				if (this.InvokeRequired)
				{
					this.Invoke(progressVisibleDelegate, new object[] { show });
				}
				else
				{
					progressVisibleMethod(show);
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}
		}
		
		/// <summary>
		/// The value is clamped by progressValueMethod, so callers may pass any int.
		/// </summary>
		public void ReportProgress(int percent)
		{
			try
			{
                if (this.InvokeRequired)
                    this.Invoke(progressValueDelegate, new object[] { percent });
                else
                    progressValueDelegate(percent);
            }
			catch (Exception ex)
			{
				throw ex;
			}
		}
        
        #endregion
        
        #region Private Methods
        
        private void formTextMethod(string message, bool clear, AppStates appState)
        {
            try
            {
                // Appending a newline first keeps each message on its own line. A cleared box gets
                // no leading blank line.
                if (clear)
                    txtMessage.Clear();
                else
                    txtMessage.AppendText(Environment.NewLine);

                txtMessage.AppendText(message);
                txtMessage.SelectionLength = 0;

                // Picks the tray icon from the embedded resources named by the TBGlobals
                // constants. An appState outside the three values leaves the icon unchanged.
                switch (appState)
                {
                    case AppStates.OK:
                        if (UpdateAvailable)
                            notifyMessage.Icon = new Icon(this.GetType(), TBGlobals.CONNECT_UPDATE_ICON);
                        else
                            notifyMessage.Icon = new Icon(this.GetType(), TBGlobals.CONNECT_ICON);
                        break;
                    case AppStates.ConnectionError:
                        notifyMessage.Icon = new Icon(this.GetType(), TBGlobals.CONNECT_ERROR_ICON);
                        break;
                    case AppStates.RuntimeError:
                        notifyMessage.Icon = new Icon(this.GetType(), TBGlobals.CONNECT_WARN_ICON);
                        break;
                }

                // Made visible again on every message, including when the icon was hidden earlier.
                notifyMessage.Visible = true;
                
                // Pumps pending window messages so the new text is drawn even while the caller
                // keeps the UI thread busy.
                Application.DoEvents();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
		
		
		private void balloonTipMethod(string message)
		{
			try
			{
				// Uses a 3000 ms timeout and the designer-set balloon title.
				notifyMessage.ShowBalloonTip(3000, notifyMessage.BalloonTipTitle, message, ToolTipIcon.None);
				
				Application.DoEvents();
			}
			catch (Exception ex)
			{
				throw ex;
			}
		}
		
		private void statusTextMethod(string message)
		{
			try
			{
				statusMsg.Text = message;
				
				Application.DoEvents();
			}
			catch (Exception ex)
			{
				throw ex;
			}
		}
		
		private void progressVisibleMethod(bool show)
		{
			statusProgress.Visible = show;
		}
		
		private void progressValueMethod(int progress)
		{
			// Keeps the value within the bar's range, for example 0 to 100: 130 becomes 100, -5
			// becomes 0 and 42 stays 42.
			statusProgress.Value = Math.Min(statusProgress.Maximum, Math.Max(statusProgress.Minimum, progress));
		}

		#endregion

		private void resourceCenterToolStripMenuItem_Click(object sender, EventArgs e)
		{
			// Opens the URL held in the ResourceCenterURL app setting.
			System.Diagnostics.Process.Start(new ProcessStartInfo(System.Configuration.ConfigurationManager.AppSettings.Get("ResourceCenterURL")));
		}

		private void supportFormToolStripMenuItem_Click(object sender, EventArgs e)
		{
			// Opens the URL held in the AskSupportURL app setting.
			System.Diagnostics.Process.Start(new ProcessStartInfo(System.Configuration.ConfigurationManager.AppSettings.Get("AskSupportURL")));
		}
		
		/// <summary>
		/// Disposes the designer container, which owns the tray icon and its context menu.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		#region Windows Form Designer generated code
		
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMessage));
			this.notifyMessage = new System.Windows.Forms.NotifyIcon(this.components);
			this.notifyMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.hideNotifyMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
			this.openNotifyMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.testNotifyMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
			this.exitNotifyMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.statusMessage = new System.Windows.Forms.StatusStrip();
			this.statusMsg = new System.Windows.Forms.ToolStripStatusLabel();
			this.statusProgress = new System.Windows.Forms.ToolStripProgressBar();
			this.txtMessage = new System.Windows.Forms.TextBox();
			this.menuMessage = new System.Windows.Forms.MenuStrip();
			this.fileMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.testMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
			this.exitMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.viewMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.hideMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.helpMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.resourceCenterToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.supportFormToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.notifyMenu.SuspendLayout();
			this.statusMessage.SuspendLayout();
			this.menuMessage.SuspendLayout();
			this.SuspendLayout();
			// 
			// notifyMessage
			// 
			this.notifyMessage.BalloonTipTitle = "TBXfer";
			this.notifyMessage.ContextMenuStrip = this.notifyMenu;
			this.notifyMessage.Icon = ((System.Drawing.Icon)(resources.GetObject("notifyMessage.Icon")));
			this.notifyMessage.Text = "TBXfer";
			this.notifyMessage.Visible = true;
			this.notifyMessage.DoubleClick += new System.EventHandler(this.notifyMessage_DoubleClick);
			this.notifyMessage.BalloonTipClicked += new System.EventHandler(this.openNotifyMenuItem_Click);
			// 
			// notifyMenu
			// 
			this.notifyMenu.ImageScalingSize = new System.Drawing.Size(20, 20);
			this.notifyMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.hideNotifyMenuItem,
            this.toolStripSeparator1,
            this.openNotifyMenuItem,
            this.testNotifyMenuItem,
            this.toolStripSeparator3,
            this.exitNotifyMenuItem});
			this.notifyMenu.Name = "notifyMenu";
			this.notifyMenu.ShowCheckMargin = true;
			this.notifyMenu.ShowImageMargin = false;
			this.notifyMenu.Size = new System.Drawing.Size(224, 112);
			this.notifyMenu.Opening += new System.ComponentModel.CancelEventHandler(this.notifyMenu_Opening);
			// 
			// hideNotifyMenuItem
			// 
			this.hideNotifyMenuItem.CheckOnClick = true;
			this.hideNotifyMenuItem.Name = "hideNotifyMenuItem";
			this.hideNotifyMenuItem.Size = new System.Drawing.Size(223, 24);
			this.hideNotifyMenuItem.Text = "Hide when &minimized";
			this.hideNotifyMenuItem.Click += new System.EventHandler(this.hideWhenMinimizedMenuItem_Click);
			// 
			// toolStripSeparator1
			// 
			this.toolStripSeparator1.Name = "toolStripSeparator1";
			this.toolStripSeparator1.Size = new System.Drawing.Size(220, 6);
			// 
			// openNotifyMenuItem
			// 
			this.openNotifyMenuItem.Name = "openNotifyMenuItem";
			this.openNotifyMenuItem.Size = new System.Drawing.Size(223, 24);
			this.openNotifyMenuItem.Text = "Open TBXfer...";
			this.openNotifyMenuItem.Click += new System.EventHandler(this.openNotifyMenuItem_Click);
			// 
			// testNotifyMenuItem
			// 
			this.testNotifyMenuItem.Name = "testNotifyMenuItem";
			this.testNotifyMenuItem.Size = new System.Drawing.Size(223, 24);
			this.testNotifyMenuItem.Text = "&Test Connection";
			this.testNotifyMenuItem.Click += new System.EventHandler(this.testMenuItem_Click);
			// 
			// toolStripSeparator3
			// 
			this.toolStripSeparator3.Name = "toolStripSeparator3";
			this.toolStripSeparator3.Size = new System.Drawing.Size(220, 6);
			// 
			// exitNotifyMenuItem
			// 
			this.exitNotifyMenuItem.Name = "exitNotifyMenuItem";
			this.exitNotifyMenuItem.Size = new System.Drawing.Size(223, 24);
			this.exitNotifyMenuItem.Text = "E&xit";
			this.exitNotifyMenuItem.Click += new System.EventHandler(this.exitMenuItem_Click);
			// 
			// statusMessage
			// 
			this.statusMessage.ImageScalingSize = new System.Drawing.Size(20, 20);
			this.statusMessage.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.statusMsg,
            this.statusProgress});
			this.statusMessage.Location = new System.Drawing.Point(0, 456);
			this.statusMessage.Name = "statusMessage";
			this.statusMessage.Padding = new System.Windows.Forms.Padding(1, 0, 19, 0);
			this.statusMessage.Size = new System.Drawing.Size(961, 22);
			this.statusMessage.TabIndex = 3;
			this.statusMessage.Text = "statusStrip1";
			// 
			// statusMsg
			// 
			this.statusMsg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
			this.statusMsg.Name = "statusMsg";
			this.statusMsg.Size = new System.Drawing.Size(941, 16);
			this.statusMsg.Spring = true;
			this.statusMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// statusProgress
			// 
			this.statusProgress.Name = "statusProgress";
			this.statusProgress.Size = new System.Drawing.Size(133, 17);
			this.statusProgress.Visible = false;
			// 
			// txtMessage
			// 
			this.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill;
			this.txtMessage.Font = new System.Drawing.Font("Courier New", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.txtMessage.Location = new System.Drawing.Point(0, 28);
			this.txtMessage.Margin = new System.Windows.Forms.Padding(4);
			this.txtMessage.Multiline = true;
			this.txtMessage.Name = "txtMessage";
			this.txtMessage.ReadOnly = true;
			this.txtMessage.Size = new System.Drawing.Size(961, 428);
			this.txtMessage.TabIndex = 4;
			// 
			// menuMessage
			// 
			this.menuMessage.ImageScalingSize = new System.Drawing.Size(20, 20);
			this.menuMessage.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.fileMenuItem,
            this.viewMenuItem,
            this.helpMenuItem});
			this.menuMessage.Location = new System.Drawing.Point(0, 0);
			this.menuMessage.Name = "menuMessage";
			this.menuMessage.Size = new System.Drawing.Size(961, 28);
			this.menuMessage.TabIndex = 5;
			this.menuMessage.Text = "menuStrip1";
			// 
			// fileMenuItem
			// 
			this.fileMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.testMenuItem,
            this.toolStripSeparator2,
            this.exitMenuItem});
			this.fileMenuItem.Name = "fileMenuItem";
			this.fileMenuItem.Size = new System.Drawing.Size(46, 24);
			this.fileMenuItem.Text = "&File";
			// 
			// testMenuItem
			// 
			this.testMenuItem.Name = "testMenuItem";
			this.testMenuItem.Size = new System.Drawing.Size(224, 26);
			this.testMenuItem.Text = "&Test Connection";
			this.testMenuItem.Click += new System.EventHandler(this.testMenuItem_Click);
			// 
			// toolStripSeparator2
			// 
			this.toolStripSeparator2.Name = "toolStripSeparator2";
			this.toolStripSeparator2.Size = new System.Drawing.Size(221, 6);
			// 
			// exitMenuItem
			// 
			this.exitMenuItem.Name = "exitMenuItem";
			this.exitMenuItem.Size = new System.Drawing.Size(224, 26);
			this.exitMenuItem.Text = "E&xit";
			this.exitMenuItem.Click += new System.EventHandler(this.exitMenuItem_Click);
			// 
			// viewMenuItem
			// 
			this.viewMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.hideMenuItem});
			this.viewMenuItem.Name = "viewMenuItem";
			this.viewMenuItem.Size = new System.Drawing.Size(55, 24);
			this.viewMenuItem.Text = "&View";
			this.viewMenuItem.DropDownOpening += new System.EventHandler(this.viewMenuItem_Opening);
			// 
			// hideMenuItem
			// 
			this.hideMenuItem.CheckOnClick = true;
			this.hideMenuItem.Name = "hideMenuItem";
			this.hideMenuItem.Size = new System.Drawing.Size(237, 26);
			this.hideMenuItem.Text = "Hide when &minimized";
			this.hideMenuItem.Click += new System.EventHandler(this.hideWhenMinimizedMenuItem_Click);
			// 
			// helpMenuItem
			// 
			this.helpMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.resourceCenterToolStripMenuItem,
            this.supportFormToolStripMenuItem});
			this.helpMenuItem.Name = "helpMenuItem";
			this.helpMenuItem.Size = new System.Drawing.Size(55, 24);
			this.helpMenuItem.Text = "&Help";
			// 
			// resourceCenterToolStripMenuItem
			// 
			this.resourceCenterToolStripMenuItem.Name = "resourceCenterToolStripMenuItem";
			this.resourceCenterToolStripMenuItem.Size = new System.Drawing.Size(199, 26);
			this.resourceCenterToolStripMenuItem.Text = "Resource Center";
			this.resourceCenterToolStripMenuItem.Click += new System.EventHandler(this.resourceCenterToolStripMenuItem_Click);
			// 
			// supportFormToolStripMenuItem
			// 
			this.supportFormToolStripMenuItem.Name = "supportFormToolStripMenuItem";
			this.supportFormToolStripMenuItem.Size = new System.Drawing.Size(199, 26);
			this.supportFormToolStripMenuItem.Text = "Ask Support";
			this.supportFormToolStripMenuItem.Click += new System.EventHandler(this.supportFormToolStripMenuItem_Click);
			// 
			// frmMessage
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(961, 478);
			this.Controls.Add(this.txtMessage);
			this.Controls.Add(this.statusMessage);
			this.Controls.Add(this.menuMessage);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MainMenuStrip = this.menuMessage;
			this.Margin = new System.Windows.Forms.Padding(4);
			this.Name = "frmMessage";
			this.Text = "TBXfer";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmMessage_FormClosing);
			this.Load += new System.EventHandler(this.frmMessage_Load);
			this.Shown += new System.EventHandler(this.frmMessage_Shown);
			this.Resize += new System.EventHandler(this.frmMessage_Resize);
			this.notifyMenu.ResumeLayout(false);
			this.statusMessage.ResumeLayout(false);
			this.statusMessage.PerformLayout();
			this.menuMessage.ResumeLayout(false);
			this.menuMessage.PerformLayout();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
				
		#endregion

	}
}
