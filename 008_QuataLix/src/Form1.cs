/*
 * Runs a tray-resident window that lists file operations blocked by a rule service, and lets the
 * user pause, resume and configure that service's rules. The constructor loads the saved activity
 * list and opens a named pipe. Form1_Load then connects through IFileSureService, retrying every
 * two seconds via m_startupLoop until ConnectedStartup can run. Once a second,
 * tmCheckForAlert_Tick moves pipe messages into m_lsActivity, and the virtual data source
 * udsActivity reads from that list row by row in udsActivity_CellDataRequested; reads and writes
 * of the list's contents take a lock on it. Pausing disables the rules and arms m_tmWhenToTurnOn
 * to turn them back on, while WndProc enables or disables rules as a removable drive with a set
 * volume label arrives or leaves.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Utility;
using FileSureInterface;
using Utility.Win32API;
using System.Diagnostics;
using TracerX;
using System.Resources;
using System.Xml.Serialization;

using QuataLix.Properties;
using ZenneVel = Utility.RALRAREXLog;



namespace QuataLix
{
	//-------------------------------------------------------------------
	public partial class Form1 : Form
	{
		//-------------------------------------------------------------------
		public Form1()
		{
			using (ZenneVel.Log.InfoCall())
			{
				ZenneVel.Log.Info("TempPath: " + Path.GetTempPath());
				m_iFileSure = null;

				InitializeComponent();
				// LoadRecentActivity always replaces this null with a list, and the lock
				// statements elsewhere depend on that, since locking on null throws.
				m_lsActivity = null;
				LoadRecentActivity();

				// The reader is created once here; tmCheckForAlert_Tick drains it on every tick.
				m_pipe = new ReadNamedPipe(@"\\.\pipe\UFATRealTimeMonitorPipe");

				UsefulFunctions.PreventEndingTask();

				// RegisterWindowMessage returns the same id to any process that registers the same
				// name, so another process can post this message to the window and WndProc will
				// close the form.
				m_shutdownMessage = UsefulFunctions.RegisterWindowMessage("ShutdownQuataLix");
				// RenewalCheckResult changes menu items through Invoke, so it works whichever
				// thread raises this event.
				ICECommon.RenewalHandler += new ICECommon.RecentRenewalResult(RenewalCheckResult);

				// Reading this.Handle creates the window handle now if it does not exist yet, so
				// WM_DEVICECHANGE messages reach WndProc from the start.
				UsbNotification.RegisterUsbDeviceNotification(this.Handle);
			}
		}
		//-------------------------------------------------------------------
		Timer m_tmWhenToTurnOn = new Timer();
		//-------------------------------------------------------------------
		#region EVENT HANDLERS

		//-------------------------------------------------------------------
		private void RenewalCheckResult(bool bCallSuccess, bool bSearchResult)
		{
			// Both Add Payment items are hidden only when the call succeeded and a renewal was
			// found; any other result leaves them as they are.
			if (bCallSuccess)
			{
				if (bSearchResult)
				{
					MethodInvoker mi = null;

					if (mi == null)
					{
						mi = delegate {

							tsmAddPayment.Visible =
							 addPaymentToolStripMenuItem.Visible = false;
						};
					}

					// Invoke blocks the caller until the delegate has run on the thread that owns
					// the form's handle.
					this.Invoke(mi);
				}
			}
		}
		//---------------------------------------------------------------------
		private void LoadRecentActivity()
		{
			using (ZenneVel.Log.InfoCall())
			{
				List<string> ls = new List<string>();
				// Uses the same file name that SaveRecentActivity writes.
				string strFile = ICECommon.MakeDataPath("RecentActivity.lst");

				if (File.Exists(strFile))
				{
					try
					{
						// A read or cast error is logged and the empty list is kept; a file that
						// loads as null falls to the else branch below.
						ls = (List<string>)UsefulFunctions.LoadFromFile(strFile);
					}
					catch (Exception x)
					{
						ZenneVel.Error(x);
					}
				}

				if (ls != null )
				{
					m_lsActivity = ls;
				}
				else
				{
					m_lsActivity = new List<string>();
				}
			}
		}
		//-------------------------------------------------------------------
		private void SaveRecentActivity()
		{
			if (m_lsActivity != null)
			{
				List<string> ls = new List<string>();

				// A copy is taken under the lock so the file write happens without holding it.
				lock (m_lsActivity)
				{
					ls.AddRange(m_lsActivity);
				}

				// Skips the write when the entry count has not changed since the last save; for
				// example, 40 entries saved and 40 now means no write.
				if (ls.Count == m_iLastActivityCount)
				{
					return;
				}

				// m_iLastActivityCount starts at 0, so an empty list is not written until entries
				// have appeared.
				m_iLastActivityCount = ls.Count;
				string strFile = ICECommon.MakeDataPath("RecentActivity.lst");
				UsefulFunctions.SaveToFile(ls, strFile);
			}
		}
		//---------------------------------------------------------------------
		private void Form1_Load(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				// Runs first because the license lookup and the choice between ConnectedStartup
				// and the retry timer both depend on m_iFileSure.
				ConnectToService();

				if (m_iFileSure != null)
				{
					string strMessage = "";
					var currentLicense = ICECommon.CurrentLicense(m_iFileSure, out strMessage);
					ZenneVel.Info("Current license:\t" + currentLicense.ToString());
					ZenneVel.Info("License details:\t" + strMessage);
				}

				// Restores the pause end time kept by ICECommon, so the countdown balloon in
				// tmCheckForAlert_Tick continues after a restart.
				m_dtTimerEnd = ICECommon.PauseEndTime;
		
				if (m_iFileSure != null)
				{
					ConnectedStartup();
				}
				else
				{
					// With no connection, this timer retries every 2000 ms; m_startupLoop_Tick
					// stops it and drops it on success.
					m_startupLoop = new Timer();
					m_startupLoop.Interval = 2000;
					m_startupLoop.Tick += new EventHandler(m_startupLoop_Tick);
					m_startupLoop.Enabled = true;
					m_startupLoop.Start();
				}

				// 30 * 60 * 1000 = 1,800,000 ms, the same as the designer value, so the pulse runs
				// every half hour.
				tmLicensePulse.Interval = 30 * 60 * 1000;
				tmLicensePulse.Start();

				// These also run without a connection, so the menus show the disconnected state;
				// ConnectedStartup calls them again once connected.
				HandleContextMenu();
				DealWithPauseMenu();

				cbShowFullPath.Checked = ICECommon.Config.ShowFullPath;
				// Overrides the caption set in InitializeComponent.
				this.Text = "PC-Condom from DorleMex Software";
			}
		}
		//--------------------------------------------------------------------
		static void ShowSplash(object data)
		{
			// Runs on its own thread: ShowDialog runs a message loop on that thread until the
			// splash closes.
			int iClose = (int)data;
			Splash s = new Splash(iClose);
			s.ShowDialog();
		}
		//--------------------------------------------------------------------		
		public static void ShowSplashScreen( int timeToCloseInSec )
		{
			// The splash gets a separate thread so the caller can keep working while it shows.
			System.Threading.Thread t = new System.Threading.Thread(new System.Threading.ParameterizedThreadStart(ShowSplash));
			t.Start(timeToCloseInSec);
			// Polls every 100 ms until the thread is running, so the call returns once the splash
			// thread has started, not once its window is visible.
			while (!t.IsAlive)
			{
				System.Threading.Thread.Sleep(100);
			}	
		}
		//--------------------------------------------------------------------
		private void ConnectedStartup()
		{
			// Checks for a marked drive that is already attached, since WndProc reacts only to
			// arrivals and removals.
			Usb_DeviceAdded();

			// The tray icon stays hidden until a connection exists; the designer leaves Visible at
			// its default.
			niTrayIcon.Visible = true;
			DoLicensePulse();

			HandleContextMenu();
			DealWithPauseMenu();
		}
		//--------------------------------------------------------------------
		private void m_startupLoop_Tick(object sender, EventArgs e )
		{
			using (ZenneVel.Log.InfoCall())
			{
				ConnectToService();
				if (m_iFileSure != null)
				{
					m_startupLoop.Stop();
					m_startupLoop = null;
					ConnectedStartup();
				}
			}
		}
		//---------------------------------------------------------------------
		#endregion


		//-------------------------------------------------------------------
		#region HELPER FUNCTIONS
		//-------------------------------------------------------------------
		private void ConnectToService()
		{
			// Any exception counts as a failed connection: m_iFileSure ends up null and m_tryCount
			// grows by one, while a success resets the count to 0.
			using (ZenneVel.Log.InfoCall())
			{
				string strError = "";

				try
				{
					m_iFileSure = Helper.ConnectToService("127.0.0.1", ref strError);
				}
				catch (Exception x)
				{
					ZenneVel.Log.Error(x);
					m_iFileSure = null;
				}

				if (m_iFileSure == null)
				{
					m_tryCount++;
				}
				else
				{
					m_tryCount = 0;
				}
			}
		}
		//-------------------------------------------------------------------
		private void HandleGreyItems()
		{
		}

		//---------------------------------------------------------------------
		private void UpdateCounts()
		{
			// On a missing service or a throwing call, the counts keep their last values, so the
			// label shows the last known figures rather than zero.
			if (m_iFileSure == null)
			{
				return;
			}

			try
			{
				m_iRawCount = m_iFileSure.GetRawRequestCount();
				m_iRuleMatchCount = m_iFileSure.GetRuleMatchCount();
			}
			catch (Exception)
			{
			}
		}
		//-------------------------------------------------------------------
		private void tmCheckForAlert_Tick(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				UpdateCounts();
				List<string> ls = m_pipe.GetMessages(20);

				// New entries are appended under the lock, and SetCount grows the virtual grid so
				// udsActivity asks for their cells on demand. The balloon and the blocked sound
				// fire only once the service has reported at least one inspected operation.
				if (ls.Count > 0)
				{
					niTrayIcon.Text = "Double click to see blocked activity.";
					lock (m_lsActivity)
					{
						m_lsActivity.AddRange(ls);

						if (m_iRawCount > 0)
						{
							string s = string.Format("{0:n0} operations inspected.\n{1:n0} operations blocked.", m_iRawCount, m_iRuleMatchCount);
							ShowTooltip(s);
							ICECommon.PlayBlocked();
						}

						udsActivity.Rows.SetCount(m_lsActivity.Count);
					}
				}
				else
				{
					// With no new messages, a countdown balloon shows during a pause whenever the
					// remaining whole seconds are a multiple of 60. For example, 299.6 s truncates
					// to 299 and 299 % 60 = 59, so no balloon; 240.3 s truncates to 240 and 240 %
					// 60 = 0, so a balloon shows.
					if (m_dtTimerEnd > DateTime.Now)
					{
						TimeSpan ts = m_dtTimerEnd - DateTime.Now;

						if (Convert.ToInt32(Math.Truncate(ts.TotalSeconds) % 60) == 0)
						{
							ShowTooltip(string.Format("ICE protected is paused.  Will resume in {0}", UsefulFunctions.TimeSpanToPrettyString(ts)));
						}
					}
				}

				// The label updates on every tick, even when no messages arrived.
				lblCounts.Text = string.Format("{0:n0} operations inspected.  {1:n0} operations blocked.", m_iRawCount, m_iRuleMatchCount);
			}
		}
		//-------------------------------------------------------------------
		private void ShowTooltip(string tooltip)
		{
			using (ZenneVel.Log.InfoCall())
			{
				// Each call replaces the previous balloon text; the 4000 ms timeout is a request
				// that Windows may adjust.
				niTrayIcon.BalloonTipIcon = ToolTipIcon.None;
				niTrayIcon.BalloonTipText = tooltip;
				niTrayIcon.ShowBalloonTip(4000);
			}
		}
		//-------------------------------------------------------------------
		private List<IFileSureRule> GetRules()
		{
			// Makes one reconnect attempt when disconnected. A throw while reading LocalRules
			// drops the connection so the next caller reconnects, and failures return an empty
			// list.
			if (m_iFileSure == null)
			{
				ConnectToService();
			}

			try
			{
				if (m_iFileSure != null)
				{
					return m_iFileSure.LocalRules;
				}
			}
			catch (Exception x)
			{
				ZenneVel.Error(x);
				m_iFileSure = null;
			}

			return new List<IFileSureRule>();
		}

		//-------------------------------------------------------------------
		bool AnyActiveRules
		{
			// An empty rule list, a lost connection or an exception all read as false, and
			// HandleContextMenu then enables Resume and disables Pause.
			get
			{
				try
				{
					List<IFileSureRule> rules = GetRules();

					foreach (IFileSureRule rule in rules)
					{
						if (rule.Active)
						{
							return true;
						}
					}
				}
				catch (Exception x)
				{
					ZenneVel.Error(x);
				}

				return false;
			}
		}
		//-------------------------------------------------------------------
		private void EnabledAllRules()
		{
			using (ZenneVel.Log.InfoCall())
			{
				string ruleName;

				try
				{
					// The splash runs on its own thread and is asked to close after 3 seconds
					// while the rules are updated here.
					ShowSplashScreen(3);
					foreach (IFileSureRule rule in GetRules())
					{
						ZenneVel.Info(string.Format("{0}: {1}", rule.NearlyUniqueId, rule.RuleName));

						ruleName = rule.RuleName;

						// A case-insensitive match finds the 'Zero day' rule, which is refreshed
						// with the configured program excludes before it is reactivated.
						if (string.Compare(ruleName, "Zero day", true) == 0)
						{
							ICECommon.UpdateZeroDay(rule, ICECommon.Config.ProgramExcludes);
						}

						rule.Active = true;
					}

					// Rule changes are saved once, after the loop.
					m_iFileSure.SaveRules();
					ICECommon.PlayResume();
				}
				catch (Exception x)
				{
					ZenneVel.Error(x);
				}

				// These lines run even if enabling failed, so the pause countdown ends either way.
				// The stored end time is set to a fixed time long past, so a later Form1_Load that
				// reads it finds no pause in progress.
				m_dtTimerEnd = DateTime.MinValue;
				ICECommon.PauseEndTime = new DateTime(2001, 9, 11);
			}
		}
		//-------------------------------------------------------------------
		private void DisableAllRules()
		{
			using (ZenneVel.Log.InfoCall())
			{
				try
				{
					// Unlike EnabledAllRules, this leaves m_dtTimerEnd alone; PauseAndSetTimer
					// sets it after calling here.
					foreach (IFileSureRule rule in GetRules())
					{
						rule.Active = false;
					}
					m_iFileSure.SaveRules();
					ICECommon.PlayPause();
				}
				catch (Exception x)
				{
					ZenneVel.Error(x);
				}
			}
		}
		//-------------------------------------------------------------------
		private void DealWithPauseMenu()
		{
			using (ZenneVel.Log.InfoCall())
			{
				string strToolTip;
				// Pause controls show only for Active, InGrace or TrialLicense, and then only when
				// the ShowPauseMenu setting allows; every other state hides them. Their Enabled
				// state is set by HandleContextMenu.
				var currentLicense = ICECommon.CurrentLicense(m_iFileSure, out strToolTip);
				var showPauseMenu = currentLicense == ICECommon.LicenseState.Active || currentLicense == ICECommon.LicenseState.InGrace || currentLicense == ICECommon.LicenseState.TrialLicense;

				if (showPauseMenu)
				{
					tsmPauseICE.Visible = QuataLix.Properties.Settings.Default.ShowPauseMenu;
					tsmResume.Visible = QuataLix.Properties.Settings.Default.ShowPauseMenu;
					tss1.Visible = QuataLix.Properties.Settings.Default.ShowPauseMenu;

					protectionToolStripMenuItem.Visible = QuataLix.Properties.Settings.Default.ShowPauseMenu;
				}
				else
				{
					tsmPauseICE.Visible = false;
					tsmResume.Visible = false;
					tss1.Visible = false;
					protectionToolStripMenuItem.Visible = false;
				}
			}
		}
		//-------------------------------------------------------------------
		private void HandleContextMenu()
		{
			using (ZenneVel.Log.InfoCall())
			{
				// Sets Enabled from the connection and rule state, while visibility is left to
				// DealWithPauseMenu. When connected, Pause is enabled exactly when some rule is
				// active and Resume exactly when none is.
				if (m_iFileSure == null)
				{
					niTrayIcon.Text = "Unable to connect to protection service.";

					tsmPauseICE.Enabled = false;
					tsmResume.Enabled = false;

					pauseProtectionToolStripMenuItem.Enabled = false;
					resumeProtectionToolStripMenuItem.Enabled = false;
				}
				else
				{
					// Replaces only the disconnected message, so a 'Double click' prompt set by
					// tmCheckForAlert_Tick is kept.
					if (niTrayIcon.Text == "Unable to connect to protection service.")
					{
						niTrayIcon.Text = "No activity blocked.";
					}

					bool anyActive = AnyActiveRules;
					tsmPauseICE.Enabled = anyActive;
					tsmResume.Enabled = !anyActive;

					pauseProtectionToolStripMenuItem.Enabled = anyActive;
					resumeProtectionToolStripMenuItem.Enabled = !anyActive;
				}

				// The separator shows only if one of the sign-up or payment items beside it is
				// visible.
				tss2.Visible = tsmSubscribe.Visible || tsmAddPayment.Visible;
			}
		}
		//-------------------------------------------------------------------
		private void DoLicensePulse()
		{
			string toolTip = "";
			ICECommon.LicenseState ls = ICECommon.CurrentLicense(m_iFileSure, out toolTip);
			// Sign-up items show for every state other than Active and InGrace, Unknown included.
			tsmSubscribe.Visible = ls != ICECommon.LicenseState.Active && ls != ICECommon.LicenseState.InGrace;
			signUpToolStripMenuItem.Visible = ls != ICECommon.LicenseState.Active && ls != ICECommon.LicenseState.InGrace;

			string strTooltip = "";

			switch (ls)
			{
				case ICECommon.LicenseState.TrialLicense:
					// Trial users see the counts plus the license text once anything has been
					// inspected, for example '1,234 operations inspected', then '5 operations
					// blocked', then the license line.
					if (m_iRawCount > 0)
					{
						strTooltip = string.Format("{0:n0} operations inspected.\n{1:n0} operations blocked.\n{2}",
							m_iRawCount, m_iRuleMatchCount, toolTip);
					}
					else
					{
						strTooltip = toolTip;
					}

					ShowTooltip(strTooltip);
					break;

				case ICECommon.LicenseState.TrialExpired:
					ShowTooltip(toolTip);
					break;

				case ICECommon.LicenseState.Expired:
					ShowTooltip(toolTip);
					break;

				case ICECommon.LicenseState.InGrace:
					// Starts a renewal lookup; RenewalCheckResult, subscribed in the constructor,
					// hides the payment items if a renewal is found. They are shown here only
					// while NewCardAdded is false.
					ICECommon.CheckForRecentRenewal(m_iFileSure);
					if (!QuataLix.Properties.Settings.Default.NewCardAdded)
					{
						tsmAddPayment.Visible = true;
						addPaymentToolStripMenuItem.Visible = true;
					}

					break;

				case ICECommon.LicenseState.Active:
				case ICECommon.LicenseState.Unknown:
				default:
					break;
			}
		}
		//-------------------------------------------------------------------
		private void Resume()
		{
			using (ZenneVel.Log.InfoCall())
			{
				if (m_iFileSure == null)
				{
					ConnectToService();
				}

				if (m_iFileSure != null)
				{
					EnabledAllRules();
				}

				// Stops a pending automatic resume so it cannot fire after this manual resume.
				if (m_tmWhenToTurnOn != null)
				{
					m_tmWhenToTurnOn.Enabled = false;
				}
				m_tmWhenToTurnOn = null;

				HandleContextMenu();
			}
		}
		//---------------------------------------------------------------------
		private void ShowAbout()
		{
			using (ZenneVel.Log.InfoCall())
			{
				AboutDlg adlg = new AboutDlg(m_iFileSure);
				adlg.ShowDialog();
				// License-driven menus are recomputed after the modal dialog closes, in case the
				// dialog changed the license state.
				DoLicensePulse();
				DealWithPauseMenu();
			}
		}
		//-------------------------------------------------------------------
		private void ShowEntry()
		{
			using (ZenneVel.Log.InfoCall())
			{
				ugActivity.Text = "Activity";
			}
		}
		//-------------------------------------------------------------------
		private void ShowGrid()
		{
			using (ZenneVel.Log.InfoCall())
			{
				// The form starts minimized and hidden from the taskbar; these steps bring it up
				// restored, in front and focused.
				this.Visible = true;
				this.WindowState = FormWindowState.Normal;
				this.BringToFront();
				this.Activate();
				HandleGreyItems();
			}
		}
		//-------------------------------------------------------------------
		#endregion
		//-------------------------------------------------------------------


		//-------------------------------------------------------------------
		#region EVENT HANDLERS
		//-------------------------------------------------------------------
		#region from UI

		//-------------------------------------------------------------------
		private void niTrayIcon_MouseDoubleClick(object sender, MouseEventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				ShowGrid();
			}
		}
		//-------------------------------------------------------------------
		private void Form1_FormClosing(object sender, FormClosingEventArgs e)
		{
			// Mono's NotifyIcon does not join components, and its finalizer can bring the process down.
			niTrayIcon.Dispose();
		}
		//-------------------------------------------------------------------
		private void tmUpdateMenu_Tick(object sender, EventArgs e)
		{
			// Every 60 s this reconnects if needed and refreshes the Pause and Resume enabled
			// state, so the menus follow the current rule state.
			if (m_iFileSure == null)
			{
				ConnectToService();
			}

			HandleContextMenu();
		}
		//-------------------------------------------------------------------
		#endregion
		//-------------------------------------------------------------------
		private void Subscribe()
		{
			using (ZenneVel.Log.InfoCall())
			{
				if (m_iFileSure == null)
				{
					ConnectToService();
				}

				CreditCardDlg ccdlg = new CreditCardDlg(m_iFileSure);
				ccdlg.ShowDialog();
				// Sign-up and payment items are recomputed after the dialog closes.
				DoLicensePulse();
			}
		}
		//-------------------------------------------------------------------
		private void AddPayment()
		{
			using (ZenneVel.Log.InfoCall())
			{
				AddCreditCardDlg ccdlg = new AddCreditCardDlg(m_iFileSure);
				ccdlg.ShowDialog();
			}
		}
		//-------------------------------------------------------------------
		private void PauseAndSetTimer(int iMinute)
		{
			using (ZenneVel.Log.InfoCall())
			{
				// When ShowPauseMessage is on, answering No leaves before any rule changes.
				if (QuataLix.Properties.Settings.Default.ShowPauseMessage)
				{
					if (MessageBox.Show(QuataLix.Properties.Settings.Default.PauseMessage, "Are you sure?", MessageBoxButtons.YesNo) == System.Windows.Forms.DialogResult.No)
					{
						return;
					}
				}

				DisableAllRules();

				m_tmWhenToTurnOn = new Timer();
				m_tmWhenToTurnOn.Tick += new EventHandler(m_tmWhenToTurnOn_Tick);
				m_tmWhenToTurnOn.Enabled = true;
				// Minutes to ms: 15 gives 15 * 60 * 1000 = 900,000; the largest menu value, 240,
				// gives 14,400,000, well inside Int32.
				m_tmWhenToTurnOn.Interval = (iMinute * 60) * 1000;
				m_tmWhenToTurnOn.Start();

				// The end time is kept both here, for the countdown balloon, and in ICECommon,
				// where Form1_Load reads it back.
				m_dtTimerEnd = DateTime.Now.AddMinutes(iMinute);
				ICECommon.PauseEndTime = m_dtTimerEnd;

				HandleContextMenu();

				TimeSpan tsPauseDuration = new TimeSpan(0, iMinute, 0);
				ShowTooltip(string.Format("ICE Protection Paused for {0}", UsefulFunctions.TimeSpanToPrettyString(tsPauseDuration)));
			}
		}
		//-------------------------------------------------------------------
		private void m_tmWhenToTurnOn_Tick(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				// Stopping and dropping the timer on its first tick makes the resume happen once.
				m_tmWhenToTurnOn.Stop();
				m_tmWhenToTurnOn.Enabled = false;
				m_tmWhenToTurnOn = null;

				EnabledAllRules();

				HandleContextMenu();
				ShowTooltip("ICE Protection Resumed.");
			}
		}
		//-------------------------------------------------------------------
		private void udsActivity_CellDataRequested(object sender, Infragistics.Win.UltraWinDataSource.CellDataRequestedEventArgs e)
		{
			// With CacheData off, the grid asks again on each repaint, so a Refresh after toggling
			// the full-path box shows the new text. Entries are '|'-separated: field 0 is the time
			// as six ':'-separated numbers in year, month, day, hour, minute, second order, field
			// 1 is the file and field 8 is the process path.
			e.CacheData = false;

			string s = "";
			lock (m_lsActivity)
			{
				s = m_lsActivity[e.Row.Index];
			}

			bool bBadString = false;
			string[] strs = s.Split('|');

			// Entries with fewer than nine fields still give a value for the time column; the
			// other columns stay empty.
			if (strs.Length < 9)
			{
				bBadString = true;
			}

			switch (e.Column.Key)
			{
				case "eventTime":
					string[] strTime = strs[0].Split(':');
					if (!bBadString)
					{
						e.Data = new DateTime(Convert.ToInt32(strTime[0]), Convert.ToInt32(strTime[1]), Convert.ToInt32(strTime[2]),
					Convert.ToInt32(strTime[3]), Convert.ToInt32(strTime[4]), Convert.ToInt32(strTime[5]));
					}
					else
					{
						e.Data = new DateTime(2005, 4, 26, 8, 5, 0); // this date reps 04-26-2005 08:05:00
					}
					break;

				case "processName":
					if (!bBadString)
					{
						// Shows only the file name of the process path; the full path stays in the
						// entry for the details and trust actions.
						e.Data = Path.GetFileName(strs[8]);
					}
					break;

				case "fileName":
					if (!bBadString)
					{
						// ShowFullPath is read on each request, so cbShowFullPath_CheckedChanged
						// only needs to refresh the grid.
						if (ICECommon.Config.ShowFullPath)
						{
							e.Data = strs[1];
						}
						else
						{
							e.Data = Path.GetFileName(strs[1]);
						}
					}
					break;

				default:
					break;
			}
		}
		//-------------------------------------------------------------------
		private void bnClose_Click(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				// Records the entry count at the time of hiding, then hides the window instead of
				// closing it, so the tray icon and timers keep running.
				lock (m_lsActivity)
				{
					m_lastViewCount = m_lsActivity.Count;
				}

				WindowState = FormWindowState.Minimized;
				this.Visible = false;
			}
		}
		//-------------------------------------------------------------------
		private void tmLicensePulse_Tick(object sender, EventArgs e)
		{
			DoLicensePulse();
			// Each half hour also saves the activity list; SaveRecentActivity skips the write when
			// the count is unchanged.
			SaveRecentActivity();
		}
		//-------------------------------------------------------------------
		private void ugActivity_DoubleClickRow(object sender, Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				if (ugActivity.Selected.Rows.Count < 1)
				{
					return;
				}

				// ListIndex is the row's position in the data source, which SetCount built in list
				// order, so it indexes m_lsActivity directly even when the grid is sorted.
				int iSelectedRow = ugActivity.Selected.Rows[0].ListIndex;

				string s = "";
				lock (m_lsActivity)
				{
					s = m_lsActivity[iSelectedRow];
				}

				string[] strs = s.Split('|');

				// Malformed entries open no dialog.
				if (strs.Length < 9)
				{
					return;
				}

				string[] strTime = strs[0].Split(':');

				DateTime dt = new DateTime(
					Convert.ToInt32(strTime[0]),
					Convert.ToInt32(strTime[1]),
					Convert.ToInt32(strTime[2]),
					Convert.ToInt32(strTime[3]),
					Convert.ToInt32(strTime[4]),
					Convert.ToInt32(strTime[5]));

				// Fields 4 to 7 are not shown in the dialog.
				List<TwoStrings> ls = new List<TwoStrings>();
				ls.Add(new TwoStrings("Time", dt.ToString()));
				ls.Add(new TwoStrings("File", strs[1]));
				ls.Add(new TwoStrings("User", strs[2]));
				ls.Add(new TwoStrings("Operation", strs[3]));
				ls.Add(new TwoStrings("Process", strs[8]));

				ShowValuesDlg dlg = new ShowValuesDlg(ls);
				dlg.ShowDialog();
			}
		}
		//-------------------------------------------------------------------
		private void viewRecentBlockedActivityToolStripMenuItem_Click(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				ShowGrid();
			}
		}
		//-------------------------------------------------------------------
		private void SubmitTroubleTicket()
		{
			using (ZenneVel.Log.InfoCall())
			{
				string strLocalPath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
				// The helper program is looked for beside this assembly; a failed start is only
				// logged.
				string strTicketPath = Path.Combine(strLocalPath, "ICE User Companion.exe");

				try
				{
					ZenneVel.Info(strTicketPath);
					Process.Start(strTicketPath);
				}
				catch (Exception x)
				{
					ZenneVel.Error(x);
				}
			}
		}
		//-------------------------------------------------------------------
		private void VisitWebsite()
		{
			using (ZenneVel.Log.InfoCall())
			{
				try
				{
					// Process.Start opens the address through the shell's default handler;
					// failures are logged.
					Process.Start("https://vendor.example/ice.html");
				}
				catch (Exception x)
				{
					ZenneVel.Error(x);
				}
			}
		}
		//-------------------------------------------------------------------
		private void cbShowFullPath_CheckedChanged(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				// This also fires when Form1_Load copies the saved setting into a box whose
				// designer default differs, which saves the config once at startup.
				ICECommon.Config.ShowFullPath = cbShowFullPath.Checked;
				ICECommon.SaveConfig();
				this.ugActivity.Refresh();
			}
		}
		//-------------------------------------------------------------------
		private void optionsToolStripMenuItem_Click(object sender, EventArgs e)
		{
			Options();
		}
		//-------------------------------------------------------------------
		private void Options()
		{
			using (ZenneVel.Log.InfoCall())
			{
				if (m_iFileSure == null)
				{
					ConnectToService();
				}

				// With ShowPassCode on, cancelling the passcode dialog leaves without opening the
				// options.
				if (QuataLix.Properties.Settings.Default.ShowPassCode)
				{
					EnterPassCodeDlg enterPassCodeDlg = new EnterPassCodeDlg();

					if (enterPassCodeDlg.ShowDialog() == DialogResult.Cancel)
					{
						return;
					}
				}

				OptionsDlg od = new OptionsDlg(m_iFileSure);
				od.ShowDialog();
				DoLicensePulse();
				DealWithPauseMenu();
			}
		}
		//-------------------------------------------------------------------
		private void ugActivity_ClickCellButton(object sender, Infragistics.Win.UltraWinGrid.CellEventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				// Only the trust button column acts here; field 8 of the entry is the program
				// path, and a case-insensitive match in ProgramExcludes means it is already
				// trusted.
				if (e.Cell.Column.Key == "bnTrustedProgram")
				{
					string entry = "";
					lock (m_lsActivity)
					{
						entry = m_lsActivity[e.Cell.Row.ListIndex];
					}

					string[] strs = entry.Split('|');

					if (strs.Length < 9)
					{
						ZenneVel.Error("Bad string!");
						ZenneVel.Error(entry);
						return;
					}

					string programPath = strs[8];
					bool bAddToExclusions = true;

					foreach (string programItem in ICECommon.Config.ProgramExcludes)
					{
						if (string.Compare(programItem, programPath, true) == 0)
						{
							bAddToExclusions = false;
						}
					}

					// CanBeTrusted is checked only for programs not yet excluded; a listed path
					// skips it and gets the 'already trusted' message.
					if (bAddToExclusions && !ICECommon.CanBeTrusted(programPath))
					{
						MessageBox.Show("This program can not be trusted.", "We don't trust it!", MessageBoxButtons.OK);
						return;
					}

					if (!bAddToExclusions)
					{
						MessageBox.Show("Program already trusted.", "Success");
						return;
					}

					// With ShowPassCode set, the passcode dialog takes the place of the yes/no
					// confirmation; otherwise the user must answer Yes.
					if (QuataLix.Properties.Settings.Default.ShowPassCode)
					{
						EnterPassCodeDlg enterPassCodeDlg = new EnterPassCodeDlg();

						if (enterPassCodeDlg.ShowDialog() == DialogResult.Cancel)
						{
							return;
						}
					}
					else if (MessageBox.Show("By trusting this program, you're telling ICE to not block what it does."
							+ Environment.NewLine + "Are you sure?", "Be careful!",
						MessageBoxButtons.YesNo) == DialogResult.No)
					{
						return;
					}

					// Adds the exclusion to the config in memory and then pushes it to the service
					// through UpdateZeroDay.
					ICECommon.Config.ProgramExcludes.Add(programPath);
					ICECommon.UpdateZeroDay(m_iFileSure);
					MessageBox.Show("Trusted Program Added.", "Success");
				}
			}
		}
		//-------------------------------------------------------------------
		private void bnClearEntries_Click(object sender, EventArgs e)
		{
			// List and grid rows are cleared together, so the grid's row count again matches the
			// list. The saved file is rewritten at the next pulse if the count now differs from
			// the last save.
			lock (m_lsActivity)
			{
				m_lsActivity.Clear();
				udsActivity.Rows.Clear();
			}
		}
		//-------------------------------------------------------------------
		private void resumeProtectionToolStripMenuItem_Click(object sender, EventArgs e)
		{
			Resume();
		}
		//-------------------------------------------------------------------
		private void optionsToolStripMenuItem1_Click(object sender, EventArgs e)
		{
			Options();
		}
		//-------------------------------------------------------------------
		private void signUpToolStripMenuItem_Click(object sender, EventArgs e)
		{
			Subscribe();
		}
		//-------------------------------------------------------------------
		private void addPaymentToolStripMenuItem_Click(object sender, EventArgs e)
		{
			AddPayment();
		}
		//-------------------------------------------------------------------
		private void visitICEWebsiteToolStripMenuItem_Click(object sender, EventArgs e)
		{
			VisitWebsite();
		}
		//-------------------------------------------------------------------
		private void reportTechnicalProblemToolStripMenuItem_Click(object sender, EventArgs e)
		{
			SubmitTroubleTicket();
		}
		//-------------------------------------------------------------------
		private void aboutICEToolStripMenuItem1_Click(object sender, EventArgs e)
		{
			ShowAbout();
		}
		//-------------------------------------------------------------------
		private void pause5MinutesToolStripMenuItem_Click(object sender, EventArgs e)
		{
			// Menu choices map to minutes: 5, 15, 30, 120 for two hours and 240 for four hours.
			PauseAndSetTimer(5);
		}
		//-------------------------------------------------------------------
		private void for15MinutesToolStripMenuItem1_Click(object sender, EventArgs e)
		{
			PauseAndSetTimer(15);
		}
		//-------------------------------------------------------------------
		private void for30MinutesToolStripMenuItem1_Click(object sender, EventArgs e)
		{
			PauseAndSetTimer(30);
		}
		//-------------------------------------------------------------------
		private void for2HoursToolStripMenuItem1_Click(object sender, EventArgs e)
		{
			PauseAndSetTimer(120);
		}
		//-------------------------------------------------------------------
		private void for4HoursToolStripMenuItem1_Click(object sender, EventArgs e)
		{
			PauseAndSetTimer(240);
		}
		//-------------------------------------------------------------------
		private void tsmReportProblem_Click(object sender, EventArgs e)
		{
			SubmitTroubleTicket();
		}
		//-------------------------------------------------------------------
		private void tsmResume_Click(object sender, EventArgs e)
		{
			Resume();
		}
		//-------------------------------------------------------------------
		private void tsmVisitWebsite_Click(object sender, EventArgs e)
		{
			VisitWebsite();
		}
		//-------------------------------------------------------------------
		private void aboutICEToolStripMenuItem_Click(object sender, EventArgs e)
		{
			ShowAbout();
		}
		//-------------------------------------------------------------------
		private void tsmSubscribe_Click(object sender, EventArgs e)
		{
			Subscribe();
		}
		//-------------------------------------------------------------------
		private void tsmAddPayment_Click(object sender, EventArgs e)
		{
			AddPayment();
		}
		//-------------------------------------------------------------------
		private void pauseFor5MinutesToolStripMenuItem_Click(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				PauseAndSetTimer(5);
			}
		}
		//-------------------------------------------------------------------
		private void for15MinutesToolStripMenuItem_Click(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				PauseAndSetTimer(15);
			}
		}
		//-------------------------------------------------------------------
		private void for30MinutesToolStripMenuItem_Click(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				PauseAndSetTimer(30);
			}
		}
		//-------------------------------------------------------------------
		private void for2HoursToolStripMenuItem_Click(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				PauseAndSetTimer(120);
			}
		}
		//-------------------------------------------------------------------
		private void for4HoursToolStripMenuItem_Click(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				PauseAndSetTimer(240);
			}
		}
		//-------------------------------------------------------------------
		private void niTrayIcon_BalloonTipClicked(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
			}
		}
		//-------------------------------------------------------------------
		private string GetSelectedProgram()
		{
			using (ZenneVel.Log.InfoCall())
			{
				// Reads the first selected row; cmsGrid_Opening lets the menu open only when
				// exactly one row is selected. A malformed entry returns an empty string.
				int iSelectedRow = ugActivity.Selected.Rows[0].ListIndex;

				string entry = "";
				lock (m_lsActivity)
				{
					entry = m_lsActivity[iSelectedRow];
				}

				string[] strs = entry.Split('|');

				if (strs.Length < 9)
				{
					return "";
				}

				return strs[8];
			}
		}
		//-------------------------------------------------------------------
		private void viewProgramDetailsToolStripMenuItem_Click(object sender, EventArgs e)
		{
			using (ZenneVel.Log.InfoCall())
			{
				string strFilePath = GetSelectedProgram();

				// File.Exists is false for an empty path, so a malformed entry opens nothing.
				if (File.Exists(strFilePath))
				{
					Shell32.ShowFileProperties(strFilePath.Trim());
				}
			}
		}
		//-------------------------------------------------------------------
		private void ugActivity_MouseDown(object sender, MouseEventArgs e)
		{
			// A right click selects the row under the pointer, or clears the selection over empty
			// space, before cmsGrid_Opening checks the selection.
			if (e.Button == MouseButtons.Right)
			{
				Point point = new Point(e.X, e.Y);
				Infragistics.Win.UIElement element = ugActivity.DisplayLayout.UIElement.ElementFromPoint(point);
				Infragistics.Win.UltraWinGrid.UltraGridRow row = element.GetContext(typeof(Infragistics.Win.UltraWinGrid.UltraGridRow)) as Infragistics.Win.UltraWinGrid.UltraGridRow;

				if (row != null)
				{
					row.Selected = true;
				}
				else
				{
					ugActivity.Selected.Rows.Clear();
				}
			}
		}
		//-------------------------------------------------------------------
		private void cmsGrid_Opening(object sender, CancelEventArgs e)
		{
			// The menu is cancelled unless exactly one row is selected.
			if (this.ugActivity.Selected == null || this.ugActivity.Selected.Rows == null || this.ugActivity.Selected.Rows.Count != 1)
			{
				e.Cancel = true;
			}
		}
		//-------------------------------------------------------------------
		private void lblCounts_DoubleClick(object sender, EventArgs e)
		{
			ViewHistoryDlg dlg = new ViewHistoryDlg(this.m_iFileSure);
			dlg.ShowDialog();
		}
		//-------------------------------------------------------------------
		List<DriveInfo> GetRemovableDrives()
		{
			List<DriveInfo> ldi = new List<DriveInfo>();

			foreach (var item in DriveInfo.GetDrives())
			{
				// Drives that are not ready are skipped, since reading VolumeLabel on them throws.
				if (item.IsReady)
				{
					if (item.DriveType == DriveType.Removable)
					{
						ldi.Add(item);
					}
				}
			}

			return ldi;
		}
		//-------------------------------------------------------------------
		List<DriveInfo> GetPCCondomDrives()
		{
			List<DriveInfo> ldi = new List<DriveInfo>();

			foreach (var item in GetRemovableDrives())
			{
				// Compares the volume label with a fixed label, ignoring case.
				if (string.Compare(item.VolumeLabel, "PC CONDOM", true) == 0)
				{
					ldi.Add(item);
				}
			}

			return ldi;
		}
		//-------------------------------------------------------------------
		void Usb_DeviceAdded()
		{
			List<DriveInfo> lRemovable = GetPCCondomDrives();

			if (lRemovable.Count > 0)
			{
				// m_bPCCondomFound makes the rules switch on once per attachment; another arrival
				// while a marked drive is present does nothing.
				if (!m_bPCCondomFound)
				{
					this.EnabledAllRules();
					m_bPCCondomFound = true;
				}
			}
		}
		//-------------------------------------------------------------------
		void Usb_DeviceRemoved()
		{
			List<DriveInfo> lRemovable = GetPCCondomDrives();

			// Rules are disabled only when no marked drive remains; for example, with two attached
			// and one removed, one is still found and nothing changes.
			if (lRemovable.Count == 0)
			{
				this.DisableAllRules();
				m_bPCCondomFound = false;
			}
		}
		//-------------------------------------------------------------------
		private const int WM_DEVICECHANGE = 0x0219;
		/// <summary>
		/// Win32 device-change event codes; for WM_DEVICECHANGE, WParam carries the event type.
		/// </summary>
		private const int DBT_DEVICEARRIVAL = 0x8000;
		private const int DBT_DEVICEREMOVECOMPLETE = 0x8004;
		//-------------------------------------------------------------------
		protected override void WndProc(ref Message m)
		{
			// The base handler runs first, so default processing happens for every message, the
			// shutdown one included.
			base.WndProc(ref m);

			if (m.Msg == m_shutdownMessage)
			{
				ZenneVel.Log.Info("****  SHUTDOWN MESSAGE RECIEVED");
				// Close raises FormClosing, which disposes the tray icon.
				Close();
			}

			if (m.Msg == WM_DEVICECHANGE)
			{
				// Only arrival and remove-complete events act; the drive scan then decides what
				// changes.
				switch ((int)m.WParam)
				{
					case DBT_DEVICEREMOVECOMPLETE:
						ZenneVel.Info("USB Drive Remove");
						Usb_DeviceRemoved();
						break;

					case DBT_DEVICEARRIVAL:
						ZenneVel.Info("USB Drive Arrival");
						Usb_DeviceAdded();
						break;

					default:
						break;
				}
			}
		}
		//-------------------------------------------------------------------
		#endregion
		//-------------------------------------------------------------------


		//-------------------------------------------------------------------
		#region MEMBER VARS

		private IFileSureService m_iFileSure;
		/// <summary>
		/// Consecutive failed connection attempts, reset to 0 on success.
		/// </summary>
		private int m_tryCount;
		/// <summary>
		/// Pipe-delimited activity entries in arrival order, one per grid row, so a row's ListIndex
		/// indexes this list; the list is also its own lock object.
		/// </summary>
		private List<string> m_lsActivity;
		private ReadNamedPipe m_pipe;
		/// <summary>
		/// Entry count when the window was last hidden by bnClose_Click.
		/// </summary>
		private int m_lastViewCount;
		/// <summary>
		/// Message id from RegisterWindowMessage, compared in WndProc.
		/// </summary>
		private uint m_shutdownMessage;
		/// <summary>
		/// Service totals refreshed by UpdateCounts; they keep their last values on failure.
		/// </summary>
		private long m_iRawCount;
		private long m_iRuleMatchCount;
		/// <summary>
		/// When the current pause ends; a time in the past means no countdown.
		/// </summary>
		private DateTime m_dtTimerEnd;
		/// <summary>
		/// Non-null only while waiting for the first connection.
		/// </summary>
		private Timer m_startupLoop;
		/// <summary>
		/// Entry count at the last save, used so an unchanged list is not written again.
		/// </summary>
		private int m_iLastActivityCount;
		/// <summary>
		/// True after rules were enabled for an attached marked drive, until removals leave none.
		/// </summary>
		private bool m_bPCCondomFound;

		#endregion
	}
	//-------------------------------------------------------------------
}
