/*
 * Implements the options dialog. It reads service state, the zero-day rule's program filters, app
 * config and license data on Load, and writes them all back when Close is clicked. While the
 * dialog is open, edits live only in the controls and in three sound-path fields. Every checkbox,
 * text or sound-path change routes through HandleGreyItems, which recomputes enabled states and
 * labels. A background worker builds a list of programs seen in the last month's audit report, and
 * the grid's Pick button refuses to open until that load has finished.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.SQLite;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using FileSureInterface;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using TracerX;
using Utility;
using BSSLog = Utility.RALRAREXLog;
using BSSWaitCursor = Utility.RALRAREXWaitCursor;

namespace QuataLix
{
    public class OptionsDlg : Form
    {
        /// <summary>
        /// Service handle from the constructor. It is used for the stop flag, the zero-day rule,
        /// license data, report generation and the custom license dialog.
        /// </summary>
        IFileSureService m_iService;
        /// <summary>
        /// Title-cased program paths from the last month's report. The background worker replaces
        /// the whole list, and the picker reads it only after m_bListLoaded is true.
        /// </summary>
        private List<string> m_lBlockedProgramList;
        /// <summary>
        /// Set to false when the worker starts and to true only when it completes without error.
        /// After a failed load it stays false, so the picker keeps showing the loading message.
        /// </summary>
        private bool m_bListLoaded;
        /// <summary>
        /// Sound paths being edited (pause, resume and block). An empty value means the built-in
        /// sound. They are copied into config only in bnClose_Click, so Clear and Browse change
        /// nothing until then.
        /// </summary>
        private string m_pauseFile;
        private string m_resumeFile;
        private string m_blockFile;

        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.TabControl tabControl1;
        private System.Windows.Forms.TabPage tbLicense;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Button bnClose;
        private System.Windows.Forms.TabPage tpOptions;
        private System.Windows.Forms.Label lblAnswer;
        private System.Windows.Forms.Label lblQuestion;
        private System.Windows.Forms.TextBox tbPassCodeAnswer;
        private System.Windows.Forms.TextBox tbPassCodeQuestion;
        private System.Windows.Forms.CheckBox cbEnablePasscode;
        private System.Windows.Forms.TextBox tbPauseMessage;
        private System.Windows.Forms.CheckBox cbShowPauseMessage;
        private System.Windows.Forms.CheckBox cbShowPause;
        private System.Windows.Forms.CheckBox cbStopService;
        private System.Windows.Forms.TabPage tbException;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Label label2;
        private Infragistics.Win.UltraWinDataSource.UltraDataSource udsIgnoreFilters;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor uteFilterEditor;
        private Infragistics.Win.UltraWinGrid.UltraGrid ugProgramFilters;
        private System.Windows.Forms.OpenFileDialog ofdPickSoundFile;
        private System.Windows.Forms.TabPage tbSounds;
        private Infragistics.Win.Misc.UltraButton bnClearPauseSound;
        private System.Windows.Forms.Button bnBrowsePause;
        private System.Windows.Forms.Label lblSoundPauseFile;
        private Infragistics.Win.Misc.UltraButton bnClearBlockSound;
        private System.Windows.Forms.Button bnBrowseBlocked;
        private System.Windows.Forms.Label lblSoundBlockedFile;
        private Infragistics.Win.Misc.UltraButton bnClearResumeSound;
        private System.Windows.Forms.Button bnBrowseResume;
        private System.Windows.Forms.Label lblSoundResumeFile;
        private System.Windows.Forms.CheckBox cbPlayPauseSound;
        private System.Windows.Forms.CheckBox cbPlayBlockSound;
        private System.Windows.Forms.CheckBox cbPlayResumeSound;
        private Infragistics.Win.Misc.UltraButton bnCustomLicense;
        private Infragistics.Win.Misc.UltraButton bnSaveToFile;
        private Infragistics.Win.Misc.UltraLabel lblGracePeriod;
        private Infragistics.Win.Misc.UltraLabel lblExpireDate;
        private Infragistics.Win.Misc.UltraLabel lblName;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private System.Windows.Forms.SaveFileDialog sfdSaveLicense;
        private System.Windows.Forms.LinkLabel llSystemStartupBlockSound;
        private System.Windows.Forms.CheckBox cbIgnoreBlockedStartupSounds;
        private System.Windows.Forms.CheckBox cbUnpauseAtStartup;

        /// <summary>
        /// Only stores the service. Nothing is read from it until the Load event.
        /// </summary>
        public OptionsDlg(IFileSureService iService)
        {
            using (BSSLog.Log.InfoCall()) 
            {
                InitializeComponent();
                m_iService = iService;    
            }
        }

        /// <summary>
        /// Starts the background program-list load first so it overlaps the rest of the setup.
        /// Service calls sit in their own try, so a failing service still lets the sound and
        /// license settings load. HandleGreyItems runs last because it reads the checkbox states
        /// and sound paths set above.
        /// </summary>
        private void OptionsDlg_Load(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                LoadBlockedPrograms();

                try
                {
                    cbStopService.Checked = m_iService.AllowServiceToStopped;

                    // When no zero-day rule exists, the trusted-programs grid simply starts empty.
                    IFileSureRule rule = ICECommon.GetZeroDayRule(m_iService);
                    if (rule != null)
                    {
                        foreach (string fileName in ICECommon.LoadProgramFilters(rule))
                        {
                            // Each filter becomes one row whose single column 0 is the "Filter"
                            // column declared for udsIgnoreFilters.
                            UltraDataRow row = udsIgnoreFilters.Rows.Add();
                            row[0] = fileName;
                        }
                    }
                }
                catch (Exception err)
                {
                    BSSLog.Error(err);
                }

                // Only the sound and startup options come from Config here. The pause and passcode
                // controls are filled through their data bindings to Settings in
                // InitializeComponent.
                cbPlayPauseSound.Checked = ICECommon.Config.PlayPauseSound;
                cbPlayResumeSound.Checked = ICECommon.Config.PlayResumeSound;
                cbPlayBlockSound.Checked = ICECommon.Config.PlayBlockSound;
                cbIgnoreBlockedStartupSounds.Checked = ICECommon.Config.IgnoreStartUpBlockedSounds;
                cbUnpauseAtStartup.Checked = ICECommon.Config.UnpauseAtStartup;
                m_pauseFile = ICECommon.Config.PauseSoundFile;
                m_resumeFile = ICECommon.Config.ResumeSoundFile;
                m_blockFile = ICECommon.Config.BlockSoundFile;

                LicenseToForm();

                HandleGreyItems();
            }
        }

        /// <summary>
        /// Shows the contact name and expiry from the service's user data and shows the grace label
        /// when a "grace" key exists. Any exception, for example a non-numeric "expired" value in
        /// Convert.ToInt64, leaves the labels as far as they were updated.
        /// </summary>
        private void LicenseToForm()
        {
            try
            {
                Hashtable attribs = ICECommon.GetUserData(m_iService);

                lblName.Text = attribs["ContactName"] as string;
                lblGracePeriod.Visible = attribs.ContainsKey("grace");

                // The "Expiry" string is shown as given. It is replaced only when both "grace" and
                // "expired" are present, in which case "expired" is read as a UTC FILETIME and
                // shown as a short date.
                string expd = attribs["Expiry"] as string;
                if (attribs.ContainsKey("grace") && attribs.ContainsKey("expired"))
                {
                    long expiredTime = Convert.ToInt64(attribs["expired"]);
                    expd = DateTime.FromFileTimeUtc(expiredTime).ToShortDateString();
                }
                lblExpireDate.Text = expd;
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Uses a BackgroundWorker so report generation and the SQLite query run off the UI thread.
        /// RunWorkerCompleted is raised back on the UI thread because the worker is started from
        /// it, so m_bListLoaded is set where the picker handler reads it.
        /// </summary>
        private void LoadBlockedPrograms()
        {
            using (BSSLog.Log.InfoCall())
            {
                BackgroundWorker worker = new BackgroundWorker();
                worker.DoWork += (workSender, workArgs) =>
                {
                    m_bListLoaded = false;
                    using (new BSSWaitCursor())
                    {
                        // GetTempFileName creates an empty uniquely named file, which the service
                        // then fills with the report.
                        string reportPath = Path.GetTempFileName();

                        // The report covers exactly the last month, from now minus one month up to
                        // now.
                        m_iService.GenerateReport(DateTime.Now.AddMonths(-1), DateTime.Now, reportPath);

                        SQLiteConnection conn = new SQLiteConnection("Data Source=" + reportPath);
                        conn.Open();

                        // lower(exePath) with distinct merges paths that differ only in case into
                        // one row, and rows with an empty path are skipped. Ordering is by the
                        // lowercased exeName, not by the path that is selected.
                        SQLiteCommand cmd = new SQLiteCommand("Select distinct lower(exePath) Program from AuditRecords where exePath <> '' order by lower(exeName)", conn);

                        DataSet ds = new DataSet();
                        SQLiteDataAdapter dataAdapter = new SQLiteDataAdapter(cmd);
                        dataAdapter.Fill(ds);
                        conn.Close();
                        // The connection is closed before the file is handed to
                        // DeleteWhenPossible, so the database file is no longer held open.
                        DeleteWhenPossible.AddFile(reportPath);

                        // The list is built fresh each run and filled in query order, so the
                        // picker sees the report's sort order.
                        m_lBlockedProgramList = new List<string>();
                        foreach (DataRow row in ds.Tables[0].Rows)
                        {
                            string fileName = row[0] as string;
                            m_lBlockedProgramList.Add(UsefulFunctions.TitleCase(fileName));
                        }
                    }
                };

                worker.RunWorkerCompleted += (completedSender, completedArgs) =>
                {
                    // The error is only logged. m_bListLoaded remains false, so the picker keeps
                    // refusing with the loading message.
                    if (completedArgs.Error != null)
                    {
                        BSSLog.Error(completedArgs.Error);
                        return;
                    }
                    m_bListLoaded = true;
                };

                worker.RunWorkerAsync();
            }
        }


        private void cbShowPause_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbShowPauseMessage_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// This is the single place that derives control states. Each sound row follows the same
        /// rule: when unchecked, its buttons are disabled and its label is blank; when checked with
        /// an empty path, the label shows the built-in text; otherwise the label shows the full
        /// path. The block sound also gates the startup-ignore checkbox.
        /// </summary>
        private void HandleGreyItems()
        {
            using (BSSLog.Log.InfoCall())
            {
                // Sound options.
                if (cbPlayPauseSound.Checked)
                {
                    bnClearPauseSound.Enabled = true;
                    bnBrowsePause.Enabled = true;
                    if (string.IsNullOrEmpty(m_pauseFile))
                    {
                        lblSoundPauseFile.Text = "Built-in pause sound";
                    }
                    else
                    {
                        lblSoundPauseFile.Text = m_pauseFile; // For now we show the whole path.
                    }
                }
                else
                {
                    bnClearPauseSound.Enabled = false;
                    bnBrowsePause.Enabled = false;
                    lblSoundPauseFile.Text = "";
                }

                if (cbPlayResumeSound.Checked)
                {
                    bnClearResumeSound.Enabled = true;
                    bnBrowseResume.Enabled = true;
                    if (string.IsNullOrEmpty(m_resumeFile))
                    {
                        lblSoundResumeFile.Text = "Built-in resume sound";
                    }
                    else
                    {
                        lblSoundResumeFile.Text = m_resumeFile; // For now we show the whole path.
                    }
                }
                else
                {
                    bnClearResumeSound.Enabled = false;
                    bnBrowseResume.Enabled = false;
                    lblSoundResumeFile.Text = "";
                }

                if (cbPlayBlockSound.Checked)
                {
                    bnClearBlockSound.Enabled = true;
                    bnBrowseBlocked.Enabled = true;
                    if (string.IsNullOrEmpty(m_blockFile))
                    {
                        lblSoundBlockedFile.Text = "Built-in block sound";
                    }
                    else
                    {
                        lblSoundBlockedFile.Text = m_blockFile; // For now we show the whole path.
                    }
                    cbIgnoreBlockedStartupSounds.Enabled = true;
                }
                else
                {
                    bnClearBlockSound.Enabled = false;
                    bnBrowseBlocked.Enabled = false;
                    lblSoundBlockedFile.Text = "";
                    cbIgnoreBlockedStartupSounds.Enabled = false;
                }


                // Pause options
                cbShowPauseMessage.Enabled = cbShowPause.Checked;
                // The message box is editable only when both the pause menu and the pause message
                // are checked.
                tbPauseMessage.Enabled = cbShowPause.Checked && cbShowPauseMessage.Checked;

                // Passcode options.
                lblQuestion.Enabled = cbEnablePasscode.Checked;
                tbPassCodeQuestion.Enabled = cbEnablePasscode.Checked;
                lblAnswer.Enabled = cbEnablePasscode.Checked;
                tbPassCodeAnswer.Enabled = cbEnablePasscode.Checked;

                // With the passcode enabled, Close stays disabled until both question and answer
                // have non-blank text. For example, an answer of "   " trims to length 0 and keeps
                // Close disabled.
                bool bClose = true;
                if (cbEnablePasscode.Checked)
                {
                    if (tbPassCodeQuestion.Text.Trim().Length == 0)
                        bClose = false;

                    if (tbPassCodeAnswer.Text.Trim().Length == 0)
                        bClose = false;
                }
                bnClose.Enabled = bClose;

                // Saving is offered only when an original license string is stored in config.
                bnSaveToFile.Enabled = !string.IsNullOrEmpty(ICECommon.Config.m_originalLicense);
            }
        }

        /// <summary>
        /// Collects every non-empty grid filter, lowercased, so "C:\Tools\App.exe" is stored as
        /// "c:\tools\app.exe". Empty or null cells, such as an unused template row, are skipped.
        /// The same list goes to the zero-day rule and to Config.ProgramExcludes.
        /// </summary>
        private void UpdateZeroDay()
        {
            using (BSSLog.Log.InfoCall())
            {
                List<string> programList = new List<string>();
                foreach (UltraDataRow row in udsIgnoreFilters.Rows)
                {
                    string fileName = row[0] as string;

                    if (!string.IsNullOrEmpty(fileName))
                    {
                        programList.Add(fileName.ToLower());
                    }
                }

                // The rule is fetched again rather than reused from Load, so it reflects the
                // service's current state at save time.
                IFileSureRule rule = ICECommon.GetZeroDayRule(m_iService);

                ICECommon.UpdateZeroDay(rule, programList);

                // Update app config.
                ICECommon.Config.ProgramExcludes = programList;
            }
        }

        /// <summary>
        /// Runs before the dialog closes, because bnClose carries DialogResult.Cancel. Service and
        /// rule updates are wrapped in a try, so a failure there is logged and the remaining
        /// settings are still saved.
        /// </summary>
        private void bnClose_Click(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                try
                {
                    m_iService.AllowServiceToStopped = cbStopService.Checked;
                    UpdateZeroDay();
                }
                catch (Exception err)
                {
                    BSSLog.Error(err);
                }

                // Update app config.
                Properties.Settings.Default.Save();

                ICECommon.Config.ShowPauseMenu = cbShowPause.Checked;
                ICECommon.Config.ShowPauseMessage = cbShowPauseMessage.Checked;
                ICECommon.Config.PauseMessage = tbPauseMessage.Text;
                ICECommon.Config.ShowPassCode = cbEnablePasscode.Checked;
                ICECommon.Config.PassCodeQuestion = tbPassCodeQuestion.Text;
                ICECommon.Config.PassCodeAnswer = tbPassCodeAnswer.Text;

                ICECommon.Config.PlayPauseSound = cbPlayPauseSound.Checked;
                ICECommon.Config.PauseSoundFile = m_pauseFile;

                ICECommon.Config.PlayResumeSound = cbPlayResumeSound.Checked;
                ICECommon.Config.ResumeSoundFile = m_resumeFile;

                ICECommon.Config.PlayBlockSound = cbPlayBlockSound.Checked;
                ICECommon.Config.BlockSoundFile = m_blockFile;
                ICECommon.Config.IgnoreStartUpBlockedSounds = cbIgnoreBlockedStartupSounds.Checked;

                // All Config fields are assigned before SaveConfig, so one save writes the
                // complete set.
                ICECommon.Config.UnpauseAtStartup = cbUnpauseAtStartup.Checked;

                ICECommon.SaveConfig();
            }
        }

        private void cbEnablePasscode_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void tbPassCodeQuestion_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void tbPassCodeAnswer_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void tpOptions_Click(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// Hooked to the "Pick..." button of the hidden editor that the grid uses for the Filter
        /// column. e.Context is the grid cell being edited. The picker is seeded with the cell's
        /// current text, and the cell changes only when the picker returns OK.
        /// </summary>
        private void ultraTextEditor1_EditorButtonClick(object sender, EditorButtonEventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                if (!m_bListLoaded)
                {
                    MessageBox.Show("The blocked program list is still loading...", "Try again");
                    return;
                }

                UltraGridCell activeCell = (UltraGridCell)e.Context;
                PickProgramDlg dlg = new PickProgramDlg(m_lBlockedProgramList);
                dlg.Filter = activeCell.Value as string;
                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    activeCell.Value = dlg.Filter;
                }
            }
        }

        /// <summary>
        /// Seeds the picker from ICECommon.Config.BlockSoundFile and stores the choice there
        /// directly, rather than in m_blockFile, then refreshes the control states.
        /// </summary>
        private void bnBrowse_Click(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                if (!string.IsNullOrEmpty(ICECommon.Config.BlockSoundFile))
                {
                    ofdPickSoundFile.FileName = ICECommon.Config.BlockSoundFile;
                }
                if (ofdPickSoundFile.ShowDialog() == DialogResult.OK)
                {
                    ICECommon.Config.BlockSoundFile = ofdPickSoundFile.FileName;
                }

                HandleGreyItems();
            }
        }

        /// <summary>
        /// Clearing sets the path to empty, which HandleGreyItems shows as the built-in sound.
        /// Config is untouched until Close.
        /// </summary>
        private void bnClearPauseSound_Click(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                m_pauseFile = "";
                HandleGreyItems();
            }
        }

        private void bnClearResumeSound_Click(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                m_resumeFile = "";
                HandleGreyItems();
            }
        }

        private void bnClearBlockSound_Click(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                m_blockFile = "";
                HandleGreyItems();
            }
        }

        /// <summary>
        /// The picker starts at the current path when one is set. Cancelling leaves m_pauseFile
        /// unchanged, and HandleGreyItems refreshes the label either way. All three sound pickers
        /// share ofdPickSoundFile, so without a current path it starts at whatever file was last
        /// chosen.
        /// </summary>
        private void bnBrowsePause_Click(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                if (!string.IsNullOrEmpty(m_pauseFile))
                {
                    ofdPickSoundFile.FileName = m_pauseFile;
                }
                if (ofdPickSoundFile.ShowDialog() == DialogResult.OK)
                {
                    m_pauseFile = ofdPickSoundFile.FileName;
                }

                HandleGreyItems();
            }
        }

        private void bnBrowseResume_Click(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                if (!string.IsNullOrEmpty(m_resumeFile))
                {
                    ofdPickSoundFile.FileName = m_resumeFile;
                }
                if (ofdPickSoundFile.ShowDialog() == DialogResult.OK)
                {
                    m_resumeFile = ofdPickSoundFile.FileName;
                }

                HandleGreyItems();
            }
        }

        private void bnBrowseBlocked_Click(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                if (!string.IsNullOrEmpty(m_blockFile))
                {
                    ofdPickSoundFile.FileName = m_blockFile;
                }
                if (ofdPickSoundFile.ShowDialog() == DialogResult.OK)
                {
                    m_blockFile = ofdPickSoundFile.FileName;
                }

                HandleGreyItems();
            }
        }

        private void cbPlayPauseSound_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbPlayResumeSound_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void cbPlayBlockSound_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// Vetoes committing a grid row whose path ICECommon.CanBeTrusted rejects. Setting e.Cancel
        /// keeps the row from being updated after the message is shown.
        /// </summary>
        private void ugProgramFilters_BeforeRowUpdate(object sender, CancelableRowEventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                string filePath = e.Row.Cells[0].Value.ToString();
                if (!ICECommon.CanBeTrusted(filePath))
                {
                    MessageBox.Show("This program can not be trusted.", "We don't trust it!", MessageBoxButtons.OK);
                    e.Cancel = true;
                }
            }
        }

        /// <summary>
        /// Refreshes the license labels after the custom license dialog closes, whatever its
        /// result, since it may have changed the service's license.
        /// </summary>
        private void bnCustomLicense_Click(object sender, EventArgs e)
        {
            using (BSSLog.Log.InfoCall())
            {
                CustomLicenseDlg dlg = new CustomLicenseDlg(m_iService);
                dlg.ShowDialog();
                LicenseToForm();
            }
        }

        /// <summary>
        /// Writes the stored original license text to the chosen file. HandleGreyItems enables this
        /// button only when that text is non-empty.
        /// </summary>
        private void bnSaveToFile_Click(object sender, EventArgs e)
        {
            if (sfdSaveLicense.ShowDialog() == DialogResult.OK)
            {
                UsefulFunctions.StringToFile(sfdSaveLicense.FileName, ICECommon.Config.m_originalLicense);
            }
        }

        /// <summary>
        /// Opens the help page with Process.Start in the default handler. A failure to launch is
        /// logged instead of propagating out of the click.
        /// </summary>
        private void llSystemStartupBlockSound_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            using (BSSLog.Log.InfoCall()) // Important to start logging first.
            {
                try
                {
                    System.Diagnostics.Process.Start("http://ice.example/faq/why-do-i-hear-this-slapping-sound-when-i-turn-on-my-computer/");
                }
                catch (Exception err)
                {
                    BSSLog.Error(err);
                }
            }
        }

        /// <summary>
        /// Disposes the components container, which holds udsIgnoreFilters, before the base form
        /// cleanup.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the dialog's four tabs and bottom panel. The invisible uteFilterEditor is set as
        /// the grid column's EditorComponent, which gives each Filter cell its "Pick..." button.
        /// The passcode and pause controls are bound to Settings with OnPropertyChanged, so edits
        /// reach Settings immediately. bnClose serves as the CancelButton, and the ControlBox is
        /// off.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinEditors.EditorButton editorButton1 = new Infragistics.Win.UltraWinEditors.EditorButton();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Filter");
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filter");
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(OptionsDlg));
            this.uteFilterEditor = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.tpOptions = new System.Windows.Forms.TabPage();
            this.cbStopService = new System.Windows.Forms.CheckBox();
            this.lblAnswer = new System.Windows.Forms.Label();
            this.lblQuestion = new System.Windows.Forms.Label();
            this.tbSounds = new System.Windows.Forms.TabPage();
            this.llSystemStartupBlockSound = new System.Windows.Forms.LinkLabel();
            this.cbIgnoreBlockedStartupSounds = new System.Windows.Forms.CheckBox();
            this.cbPlayBlockSound = new System.Windows.Forms.CheckBox();
            this.cbPlayResumeSound = new System.Windows.Forms.CheckBox();
            this.cbPlayPauseSound = new System.Windows.Forms.CheckBox();
            this.bnClearPauseSound = new Infragistics.Win.Misc.UltraButton();
            this.bnBrowsePause = new System.Windows.Forms.Button();
            this.lblSoundPauseFile = new System.Windows.Forms.Label();
            this.bnClearBlockSound = new Infragistics.Win.Misc.UltraButton();
            this.bnBrowseBlocked = new System.Windows.Forms.Button();
            this.lblSoundBlockedFile = new System.Windows.Forms.Label();
            this.bnClearResumeSound = new Infragistics.Win.Misc.UltraButton();
            this.bnBrowseResume = new System.Windows.Forms.Button();
            this.lblSoundResumeFile = new System.Windows.Forms.Label();
            this.tbException = new System.Windows.Forms.TabPage();
            this.ugProgramFilters = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.udsIgnoreFilters = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.panel2 = new System.Windows.Forms.Panel();
            this.label2 = new System.Windows.Forms.Label();
            this.tbLicense = new System.Windows.Forms.TabPage();
            this.bnCustomLicense = new Infragistics.Win.Misc.UltraButton();
            this.bnSaveToFile = new Infragistics.Win.Misc.UltraButton();
            this.lblGracePeriod = new Infragistics.Win.Misc.UltraLabel();
            this.lblExpireDate = new Infragistics.Win.Misc.UltraLabel();
            this.lblName = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.bnClose = new System.Windows.Forms.Button();
            this.ofdPickSoundFile = new System.Windows.Forms.OpenFileDialog();
            this.sfdSaveLicense = new System.Windows.Forms.SaveFileDialog();
            this.cbUnpauseAtStartup = new System.Windows.Forms.CheckBox();
            this.tbPassCodeAnswer = new System.Windows.Forms.TextBox();
            this.tbPassCodeQuestion = new System.Windows.Forms.TextBox();
            this.cbEnablePasscode = new System.Windows.Forms.CheckBox();
            this.tbPauseMessage = new System.Windows.Forms.TextBox();
            this.cbShowPauseMessage = new System.Windows.Forms.CheckBox();
            this.cbShowPause = new System.Windows.Forms.CheckBox();
            ((System.ComponentModel.ISupportInitialize)(this.uteFilterEditor)).BeginInit();
            this.tabControl1.SuspendLayout();
            this.tpOptions.SuspendLayout();
            this.tbSounds.SuspendLayout();
            this.tbException.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ugProgramFilters)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.udsIgnoreFilters)).BeginInit();
            this.panel2.SuspendLayout();
            this.tbLicense.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // uteFilterEditor
            // 
            editorButton1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            editorButton1.Text = "Pick...";
            editorButton1.Width = 50;
            this.uteFilterEditor.ButtonsRight.Add(editorButton1);
            this.uteFilterEditor.Location = new System.Drawing.Point(57, 7);
            this.uteFilterEditor.Name = "uteFilterEditor";
            this.uteFilterEditor.Size = new System.Drawing.Size(161, 21);
            this.uteFilterEditor.TabIndex = 27;
            this.uteFilterEditor.Visible = false;
            this.uteFilterEditor.EditorButtonClick += new Infragistics.Win.UltraWinEditors.EditorButtonEventHandler(this.ultraTextEditor1_EditorButtonClick);
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.tpOptions);
            this.tabControl1.Controls.Add(this.tbSounds);
            this.tabControl1.Controls.Add(this.tbException);
            this.tabControl1.Controls.Add(this.tbLicense);
            this.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControl1.Location = new System.Drawing.Point(0, 0);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.Padding = new System.Drawing.Point(10, 3);
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(521, 285);
            this.tabControl1.TabIndex = 0;
            // 
            // tpOptions
            // 
            this.tpOptions.Controls.Add(this.cbUnpauseAtStartup);
            this.tpOptions.Controls.Add(this.cbStopService);
            this.tpOptions.Controls.Add(this.lblAnswer);
            this.tpOptions.Controls.Add(this.lblQuestion);
            this.tpOptions.Controls.Add(this.tbPassCodeAnswer);
            this.tpOptions.Controls.Add(this.tbPassCodeQuestion);
            this.tpOptions.Controls.Add(this.cbEnablePasscode);
            this.tpOptions.Controls.Add(this.tbPauseMessage);
            this.tpOptions.Controls.Add(this.cbShowPauseMessage);
            this.tpOptions.Controls.Add(this.cbShowPause);
            this.tpOptions.Location = new System.Drawing.Point(4, 22);
            this.tpOptions.Name = "tpOptions";
            this.tpOptions.Size = new System.Drawing.Size(513, 259);
            this.tpOptions.TabIndex = 2;
            this.tpOptions.Text = "Options";
            this.tpOptions.UseVisualStyleBackColor = true;
            this.tpOptions.Click += new System.EventHandler(this.tpOptions_Click);
            // 
            // cbStopService
            // 
            this.cbStopService.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cbStopService.AutoSize = true;
            this.cbStopService.Location = new System.Drawing.Point(19, 208);
            this.cbStopService.Name = "cbStopService";
            this.cbStopService.Size = new System.Drawing.Size(414, 17);
            this.cbStopService.TabIndex = 9;
            this.cbStopService.Text = "Allow the protection service to be stopped. (This must be checked for uninstalling.)";
            this.cbStopService.UseVisualStyleBackColor = true;
            // 
            // lblAnswer
            // 
            this.lblAnswer.AutoSize = true;
            this.lblAnswer.Location = new System.Drawing.Point(47, 67);
            this.lblAnswer.Name = "lblAnswer";
            this.lblAnswer.Size = new System.Drawing.Size(45, 13);
            this.lblAnswer.TabIndex = 10;
            this.lblAnswer.Text = "Answer:";
            // 
            // lblQuestion
            // 
            this.lblQuestion.AutoSize = true;
            this.lblQuestion.Location = new System.Drawing.Point(40, 40);
            this.lblQuestion.Name = "lblQuestion";
            this.lblQuestion.Size = new System.Drawing.Size(52, 13);
            this.lblQuestion.TabIndex = 9;
            this.lblQuestion.Text = "Question:";
            // 
            // tbSounds
            // 
            this.tbSounds.Controls.Add(this.llSystemStartupBlockSound);
            this.tbSounds.Controls.Add(this.cbIgnoreBlockedStartupSounds);
            this.tbSounds.Controls.Add(this.cbPlayBlockSound);
            this.tbSounds.Controls.Add(this.cbPlayResumeSound);
            this.tbSounds.Controls.Add(this.cbPlayPauseSound);
            this.tbSounds.Controls.Add(this.bnClearPauseSound);
            this.tbSounds.Controls.Add(this.bnBrowsePause);
            this.tbSounds.Controls.Add(this.lblSoundPauseFile);
            this.tbSounds.Controls.Add(this.bnClearBlockSound);
            this.tbSounds.Controls.Add(this.bnBrowseBlocked);
            this.tbSounds.Controls.Add(this.lblSoundBlockedFile);
            this.tbSounds.Controls.Add(this.bnClearResumeSound);
            this.tbSounds.Controls.Add(this.bnBrowseResume);
            this.tbSounds.Controls.Add(this.lblSoundResumeFile);
            this.tbSounds.Location = new System.Drawing.Point(4, 22);
            this.tbSounds.Name = "tbSounds";
            this.tbSounds.Size = new System.Drawing.Size(513, 259);
            this.tbSounds.TabIndex = 4;
            this.tbSounds.Text = "Sounds";
            this.tbSounds.UseVisualStyleBackColor = true;
            // 
            // llSystemStartupBlockSound
            // 
            this.llSystemStartupBlockSound.AutoSize = true;
            this.llSystemStartupBlockSound.Location = new System.Drawing.Point(277, 158);
            this.llSystemStartupBlockSound.Name = "llSystemStartupBlockSound";
            this.llSystemStartupBlockSound.Size = new System.Drawing.Size(69, 13);
            this.llSystemStartupBlockSound.TabIndex = 10;
            this.llSystemStartupBlockSound.TabStop = true;
            this.llSystemStartupBlockSound.Text = "Learn more...";
            this.llSystemStartupBlockSound.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.llSystemStartupBlockSound_LinkClicked);
            // 
            // cbIgnoreBlockedStartupSounds
            // 
            this.cbIgnoreBlockedStartupSounds.AutoSize = true;
            this.cbIgnoreBlockedStartupSounds.Location = new System.Drawing.Point(37, 158);
            this.cbIgnoreBlockedStartupSounds.Name = "cbIgnoreBlockedStartupSounds";
            this.cbIgnoreBlockedStartupSounds.Size = new System.Drawing.Size(236, 17);
            this.cbIgnoreBlockedStartupSounds.TabIndex = 9;
            this.cbIgnoreBlockedStartupSounds.Text = "Don't play blocked sounds at system startup.";
            this.cbIgnoreBlockedStartupSounds.UseVisualStyleBackColor = true;
            // 
            // cbPlayBlockSound
            // 
            this.cbPlayBlockSound.AutoSize = true;
            this.cbPlayBlockSound.Location = new System.Drawing.Point(16, 116);
            this.cbPlayBlockSound.Name = "cbPlayBlockSound";
            this.cbPlayBlockSound.Size = new System.Drawing.Size(186, 17);
            this.cbPlayBlockSound.TabIndex = 6;
            this.cbPlayBlockSound.Text = "Play sound when a file is blocked:";
            this.cbPlayBlockSound.UseVisualStyleBackColor = true;
            this.cbPlayBlockSound.CheckedChanged += new System.EventHandler(this.cbPlayBlockSound_CheckedChanged);
            // 
            // cbPlayResumeSound
            // 
            this.cbPlayResumeSound.AutoSize = true;
            this.cbPlayResumeSound.Location = new System.Drawing.Point(16, 64);
            this.cbPlayResumeSound.Name = "cbPlayResumeSound";
            this.cbPlayResumeSound.Size = new System.Drawing.Size(226, 17);
            this.cbPlayResumeSound.TabIndex = 3;
            this.cbPlayResumeSound.Text = "Play sound with ICE protection is resumed.";
            this.cbPlayResumeSound.UseVisualStyleBackColor = true;
            this.cbPlayResumeSound.CheckedChanged += new System.EventHandler(this.cbPlayResumeSound_CheckedChanged);
            // 
            // cbPlayPauseSound
            // 
            this.cbPlayPauseSound.AutoSize = true;
            this.cbPlayPauseSound.Location = new System.Drawing.Point(16, 15);
            this.cbPlayPauseSound.Name = "cbPlayPauseSound";
            this.cbPlayPauseSound.Size = new System.Drawing.Size(221, 17);
            this.cbPlayPauseSound.TabIndex = 0;
            this.cbPlayPauseSound.Text = "Play sound with ICE protection is paused.";
            this.cbPlayPauseSound.UseVisualStyleBackColor = true;
            this.cbPlayPauseSound.CheckedChanged += new System.EventHandler(this.cbPlayPauseSound_CheckedChanged);
            // 
            // bnClearPauseSound
            // 
            this.bnClearPauseSound.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.BackColor = System.Drawing.Color.Transparent;
            appearance1.BorderColor = System.Drawing.Color.Transparent;
            appearance1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance1.Image = global::QuataLix.Properties.Resources.Delete16x16;
            appearance1.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance1.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            appearance1.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnClearPauseSound.Appearance = appearance1;
            this.bnClearPauseSound.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.bnClearPauseSound.Location = new System.Drawing.Point(416, 36);
            this.bnClearPauseSound.Name = "bnClearPauseSound";
            this.bnClearPauseSound.ShowFocusRect = false;
            this.bnClearPauseSound.ShowOutline = false;
            this.bnClearPauseSound.Size = new System.Drawing.Size(19, 18);
            this.bnClearPauseSound.TabIndex = 1;
            this.bnClearPauseSound.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnClearPauseSound.Click += new System.EventHandler(this.bnClearPauseSound_Click);
            // 
            // bnBrowsePause
            // 
            this.bnBrowsePause.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bnBrowsePause.Location = new System.Drawing.Point(437, 32);
            this.bnBrowsePause.Name = "bnBrowsePause";
            this.bnBrowsePause.Size = new System.Drawing.Size(62, 23);
            this.bnBrowsePause.TabIndex = 2;
            this.bnBrowsePause.Text = "&Browse";
            this.bnBrowsePause.Click += new System.EventHandler(this.bnBrowsePause_Click);
            // 
            // lblSoundPauseFile
            // 
            this.lblSoundPauseFile.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSoundPauseFile.Location = new System.Drawing.Point(34, 35);
            this.lblSoundPauseFile.Name = "lblSoundPauseFile";
            this.lblSoundPauseFile.Size = new System.Drawing.Size(360, 19);
            this.lblSoundPauseFile.TabIndex = 31;
            this.lblSoundPauseFile.Text = "None set";
            // 
            // bnClearBlockSound
            // 
            this.bnClearBlockSound.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.BackColor = System.Drawing.Color.Transparent;
            appearance2.BorderColor = System.Drawing.Color.Transparent;
            appearance2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance2.Image = global::QuataLix.Properties.Resources.Delete16x16;
            appearance2.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            appearance2.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnClearBlockSound.Appearance = appearance2;
            this.bnClearBlockSound.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.bnClearBlockSound.Location = new System.Drawing.Point(416, 137);
            this.bnClearBlockSound.Name = "bnClearBlockSound";
            this.bnClearBlockSound.ShowFocusRect = false;
            this.bnClearBlockSound.ShowOutline = false;
            this.bnClearBlockSound.Size = new System.Drawing.Size(19, 18);
            this.bnClearBlockSound.TabIndex = 7;
            this.bnClearBlockSound.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnClearBlockSound.Click += new System.EventHandler(this.bnClearBlockSound_Click);
            // 
            // bnBrowseBlocked
            // 
            this.bnBrowseBlocked.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bnBrowseBlocked.Location = new System.Drawing.Point(437, 133);
            this.bnBrowseBlocked.Name = "bnBrowseBlocked";
            this.bnBrowseBlocked.Size = new System.Drawing.Size(62, 23);
            this.bnBrowseBlocked.TabIndex = 8;
            this.bnBrowseBlocked.Text = "&Browse";
            this.bnBrowseBlocked.Click += new System.EventHandler(this.bnBrowseBlocked_Click);
            // 
            // lblSoundBlockedFile
            // 
            this.lblSoundBlockedFile.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSoundBlockedFile.Location = new System.Drawing.Point(34, 136);
            this.lblSoundBlockedFile.Name = "lblSoundBlockedFile";
            this.lblSoundBlockedFile.Size = new System.Drawing.Size(360, 19);
            this.lblSoundBlockedFile.TabIndex = 27;
            this.lblSoundBlockedFile.Text = "None set";
            // 
            // bnClearResumeSound
            // 
            this.bnClearResumeSound.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.BackColor = System.Drawing.Color.Transparent;
            appearance3.BorderColor = System.Drawing.Color.Transparent;
            appearance3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance3.Image = global::QuataLix.Properties.Resources.Delete16x16;
            appearance3.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance3.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            appearance3.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnClearResumeSound.Appearance = appearance3;
            this.bnClearResumeSound.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            this.bnClearResumeSound.Location = new System.Drawing.Point(416, 85);
            this.bnClearResumeSound.Name = "bnClearResumeSound";
            this.bnClearResumeSound.ShowFocusRect = false;
            this.bnClearResumeSound.ShowOutline = false;
            this.bnClearResumeSound.Size = new System.Drawing.Size(19, 18);
            this.bnClearResumeSound.TabIndex = 4;
            this.bnClearResumeSound.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnClearResumeSound.Click += new System.EventHandler(this.bnClearResumeSound_Click);
            // 
            // bnBrowseResume
            // 
            this.bnBrowseResume.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bnBrowseResume.Location = new System.Drawing.Point(437, 81);
            this.bnBrowseResume.Name = "bnBrowseResume";
            this.bnBrowseResume.Size = new System.Drawing.Size(62, 23);
            this.bnBrowseResume.TabIndex = 5;
            this.bnBrowseResume.Text = "&Browse";
            this.bnBrowseResume.Click += new System.EventHandler(this.bnBrowseResume_Click);
            // 
            // lblSoundResumeFile
            // 
            this.lblSoundResumeFile.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSoundResumeFile.Location = new System.Drawing.Point(34, 84);
            this.lblSoundResumeFile.Name = "lblSoundResumeFile";
            this.lblSoundResumeFile.Size = new System.Drawing.Size(360, 19);
            this.lblSoundResumeFile.TabIndex = 23;
            this.lblSoundResumeFile.Text = "None set";
            // 
            // tbException
            // 
            this.tbException.Controls.Add(this.ugProgramFilters);
            this.tbException.Controls.Add(this.panel2);
            this.tbException.Location = new System.Drawing.Point(4, 22);
            this.tbException.Name = "tbException";
            this.tbException.Size = new System.Drawing.Size(513, 259);
            this.tbException.TabIndex = 3;
            this.tbException.Text = "Trusted Programs";
            this.tbException.UseVisualStyleBackColor = true;
            // 
            // ugProgramFilters
            // 
            this.ugProgramFilters.DataSource = this.udsIgnoreFilters;
            appearance4.BackColor = System.Drawing.SystemColors.Window;
            appearance4.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.ugProgramFilters.DisplayLayout.Appearance = appearance4;
            this.ugProgramFilters.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn1.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always;
            ultraGridColumn1.EditorComponent = this.uteFilterEditor;
            ultraGridColumn1.Header.Caption = "Trusted program";
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1});
            this.ugProgramFilters.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ugProgramFilters.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ugProgramFilters.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.ugProgramFilters.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugProgramFilters.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.ugProgramFilters.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugProgramFilters.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.ugProgramFilters.DisplayLayout.MaxColScrollRegions = 1;
            this.ugProgramFilters.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = System.Drawing.SystemColors.Window;
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ugProgramFilters.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.Highlight;
            appearance9.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.ugProgramFilters.DisplayLayout.Override.ActiveRowAppearance = appearance9;
            this.ugProgramFilters.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnBottom;
            this.ugProgramFilters.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True;
            this.ugProgramFilters.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.ugProgramFilters.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ugProgramFilters.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.ugProgramFilters.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.ugProgramFilters.DisplayLayout.Override.CellAppearance = appearance11;
            this.ugProgramFilters.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.ugProgramFilters.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = System.Drawing.SystemColors.Control;
            appearance12.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
            appearance12.BorderColor = System.Drawing.SystemColors.Window;
            this.ugProgramFilters.DisplayLayout.Override.GroupByRowAppearance = appearance12;
            appearance13.TextHAlignAsString = "Left";
            this.ugProgramFilters.DisplayLayout.Override.HeaderAppearance = appearance13;
            this.ugProgramFilters.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ugProgramFilters.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance14.BackColor = System.Drawing.SystemColors.Window;
            appearance14.BorderColor = System.Drawing.Color.Silver;
            this.ugProgramFilters.DisplayLayout.Override.RowAppearance = appearance14;
            this.ugProgramFilters.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance15.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ugProgramFilters.DisplayLayout.Override.TemplateAddRowAppearance = appearance15;
            this.ugProgramFilters.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ugProgramFilters.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ugProgramFilters.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ugProgramFilters.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ugProgramFilters.Location = new System.Drawing.Point(0, 31);
            this.ugProgramFilters.Name = "ugProgramFilters";
            this.ugProgramFilters.Size = new System.Drawing.Size(513, 228);
            this.ugProgramFilters.TabIndex = 2;
            this.ugProgramFilters.Text = "ultraGrid1";
            this.ugProgramFilters.BeforeRowUpdate += new Infragistics.Win.UltraWinGrid.CancelableRowEventHandler(this.ugProgramFilters_BeforeRowUpdate);
            // 
            // udsIgnoreFilters
            // 
            this.udsIgnoreFilters.Band.Columns.AddRange(new object[] {
            ultraDataColumn1});
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.label2);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(513, 31);
            this.panel2.TabIndex = 1;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(3, 6);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(486, 13);
            this.label2.TabIndex = 0;
            this.label2.Text = "Programs listed here will be ignored by ICE.  Be very careful what programs you add.\r\n";
            // 
            // tbLicense
            // 
            this.tbLicense.Controls.Add(this.bnCustomLicense);
            this.tbLicense.Controls.Add(this.bnSaveToFile);
            this.tbLicense.Controls.Add(this.lblGracePeriod);
            this.tbLicense.Controls.Add(this.lblExpireDate);
            this.tbLicense.Controls.Add(this.lblName);
            this.tbLicense.Controls.Add(this.ultraLabel1);
            this.tbLicense.Location = new System.Drawing.Point(4, 22);
            this.tbLicense.Name = "tbLicense";
            this.tbLicense.Padding = new System.Windows.Forms.Padding(3);
            this.tbLicense.Size = new System.Drawing.Size(513, 259);
            this.tbLicense.TabIndex = 1;
            this.tbLicense.Text = "License";
            this.tbLicense.UseVisualStyleBackColor = true;
            // 
            // bnCustomLicense
            // 
            this.bnCustomLicense.Location = new System.Drawing.Point(313, 44);
            this.bnCustomLicense.Name = "bnCustomLicense";
            this.bnCustomLicense.Size = new System.Drawing.Size(161, 23);
            this.bnCustomLicense.TabIndex = 25;
            this.bnCustomLicense.Text = "Enter custom license...";
            this.bnCustomLicense.Click += new System.EventHandler(this.bnCustomLicense_Click);
            // 
            // bnSaveToFile
            // 
            this.bnSaveToFile.Location = new System.Drawing.Point(313, 10);
            this.bnSaveToFile.Name = "bnSaveToFile";
            this.bnSaveToFile.Size = new System.Drawing.Size(161, 23);
            this.bnSaveToFile.TabIndex = 24;
            this.bnSaveToFile.Text = "Save license to file...";
            this.bnSaveToFile.Click += new System.EventHandler(this.bnSaveToFile_Click);
            // 
            // lblGracePeriod
            // 
            appearance16.BackColor = System.Drawing.Color.Red;
            appearance16.BorderColor = System.Drawing.Color.Black;
            appearance16.ForeColor = System.Drawing.Color.White;
            this.lblGracePeriod.Appearance = appearance16;
            this.lblGracePeriod.AutoSize = true;
            this.lblGracePeriod.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblGracePeriod.Location = new System.Drawing.Point(21, 67);
            this.lblGracePeriod.Name = "lblGracePeriod";
            this.lblGracePeriod.Size = new System.Drawing.Size(109, 14);
            this.lblGracePeriod.TabIndex = 21;
            this.lblGracePeriod.Text = "IN GRACE PERIOD";
            // 
            // lblExpireDate
            // 
            this.lblExpireDate.AutoSize = true;
            this.lblExpireDate.Location = new System.Drawing.Point(21, 44);
            this.lblExpireDate.Name = "lblExpireDate";
            this.lblExpireDate.Size = new System.Drawing.Size(105, 14);
            this.lblExpireDate.TabIndex = 20;
            this.lblExpireDate.Text = "Expires: 10/10/2015";
            // 
            // lblName
            // 
            this.lblName.AutoSize = true;
            this.lblName.Location = new System.Drawing.Point(21, 23);
            this.lblName.Name = "lblName";
            this.lblName.Size = new System.Drawing.Size(51, 14);
            this.lblName.TabIndex = 19;
            this.lblName.Text = "First Last";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.AutoSize = true;
            this.ultraLabel1.Location = new System.Drawing.Point(6, 6);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(119, 14);
            this.ultraLabel1.TabIndex = 18;
            this.ultraLabel1.Text = "Current license details:";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.uteFilterEditor);
            this.panel1.Controls.Add(this.bnClose);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 285);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(521, 32);
            this.panel1.TabIndex = 1;
            // 
            // bnClose
            // 
            this.bnClose.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.bnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnClose.Location = new System.Drawing.Point(447, 3);
            this.bnClose.Name = "bnClose";
            this.bnClose.Size = new System.Drawing.Size(62, 23);
            this.bnClose.TabIndex = 0;
            this.bnClose.Text = "&Close";
            this.bnClose.Click += new System.EventHandler(this.bnClose_Click);
            // 
            // ofdPickSoundFile
            // 
            this.ofdPickSoundFile.Filter = "Sound files |*.wav";
            // 
            // sfdSaveLicense
            // 
            this.sfdSaveLicense.FileName = "Ice.lic";
            this.sfdSaveLicense.Filter = "(*.lic)|*.lic";
            this.sfdSaveLicense.Title = "Save License ";
            // 
            // cbUnpauseAtStartup
            // 
            this.cbUnpauseAtStartup.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cbUnpauseAtStartup.AutoSize = true;
            this.cbUnpauseAtStartup.Location = new System.Drawing.Point(19, 231);
            this.cbUnpauseAtStartup.Name = "cbUnpauseAtStartup";
            this.cbUnpauseAtStartup.Size = new System.Drawing.Size(380, 17);
            this.cbUnpauseAtStartup.TabIndex = 11;
            this.cbUnpauseAtStartup.Text = "Unpause protection when Windows starts. (For installs that need to reboot.)";
            this.cbUnpauseAtStartup.UseVisualStyleBackColor = true;
            // 
            // tbPassCodeAnswer
            // 
            this.tbPassCodeAnswer.DataBindings.Add(new System.Windows.Forms.Binding("Text", global::QuataLix.Properties.Settings.Default, "PassCodeAnswer", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.tbPassCodeAnswer.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbPassCodeAnswer.Location = new System.Drawing.Point(97, 63);
            this.tbPassCodeAnswer.Name = "tbPassCodeAnswer";
            this.tbPassCodeAnswer.Size = new System.Drawing.Size(391, 22);
            this.tbPassCodeAnswer.TabIndex = 2;
            this.tbPassCodeAnswer.Text = global::QuataLix.Properties.Settings.Default.PassCodeAnswer;
            this.tbPassCodeAnswer.TextChanged += new System.EventHandler(this.tbPassCodeAnswer_TextChanged);
            // 
            // tbPassCodeQuestion
            // 
            this.tbPassCodeQuestion.DataBindings.Add(new System.Windows.Forms.Binding("Text", global::QuataLix.Properties.Settings.Default, "PassCodeQuestion", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.tbPassCodeQuestion.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbPassCodeQuestion.Location = new System.Drawing.Point(99, 36);
            this.tbPassCodeQuestion.Name = "tbPassCodeQuestion";
            this.tbPassCodeQuestion.Size = new System.Drawing.Size(389, 22);
            this.tbPassCodeQuestion.TabIndex = 1;
            this.tbPassCodeQuestion.Text = global::QuataLix.Properties.Settings.Default.PassCodeQuestion;
            this.tbPassCodeQuestion.TextChanged += new System.EventHandler(this.tbPassCodeQuestion_TextChanged);
            // 
            // cbEnablePasscode
            // 
            this.cbEnablePasscode.AutoSize = true;
            this.cbEnablePasscode.Checked = global::QuataLix.Properties.Settings.Default.ShowPassCode;
            this.cbEnablePasscode.DataBindings.Add(new System.Windows.Forms.Binding("Checked", global::QuataLix.Properties.Settings.Default, "ShowPassCode", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.cbEnablePasscode.Location = new System.Drawing.Point(19, 14);
            this.cbEnablePasscode.Name = "cbEnablePasscode";
            this.cbEnablePasscode.Size = new System.Drawing.Size(209, 17);
            this.cbEnablePasscode.TabIndex = 0;
            this.cbEnablePasscode.Text = "Require Passcode to configure options";
            this.cbEnablePasscode.UseVisualStyleBackColor = true;
            this.cbEnablePasscode.CheckedChanged += new System.EventHandler(this.cbEnablePasscode_CheckedChanged);
            // 
            // tbPauseMessage
            // 
            this.tbPauseMessage.DataBindings.Add(new System.Windows.Forms.Binding("Text", global::QuataLix.Properties.Settings.Default, "PauseMessage", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.tbPauseMessage.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbPauseMessage.Location = new System.Drawing.Point(42, 140);
            this.tbPauseMessage.Multiline = true;
            this.tbPauseMessage.Name = "tbPauseMessage";
            this.tbPauseMessage.Size = new System.Drawing.Size(446, 61);
            this.tbPauseMessage.TabIndex = 5;
            this.tbPauseMessage.Text = global::QuataLix.Properties.Settings.Default.PauseMessage;
            // 
            // cbShowPauseMessage
            // 
            this.cbShowPauseMessage.AutoSize = true;
            this.cbShowPauseMessage.Checked = global::QuataLix.Properties.Settings.Default.ShowPauseMessage;
            this.cbShowPauseMessage.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbShowPauseMessage.DataBindings.Add(new System.Windows.Forms.Binding("Checked", global::QuataLix.Properties.Settings.Default, "ShowPauseMessage", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.cbShowPauseMessage.Location = new System.Drawing.Point(43, 115);
            this.cbShowPauseMessage.Name = "cbShowPauseMessage";
            this.cbShowPauseMessage.Size = new System.Drawing.Size(173, 17);
            this.cbShowPauseMessage.TabIndex = 4;
            this.cbShowPauseMessage.Text = "Show Message before Pausing";
            this.cbShowPauseMessage.UseVisualStyleBackColor = true;
            this.cbShowPauseMessage.CheckedChanged += new System.EventHandler(this.cbShowPauseMessage_CheckedChanged);
            // 
            // cbShowPause
            // 
            this.cbShowPause.AutoSize = true;
            this.cbShowPause.Checked = global::QuataLix.Properties.Settings.Default.ShowPauseMenu;
            this.cbShowPause.DataBindings.Add(new System.Windows.Forms.Binding("Checked", global::QuataLix.Properties.Settings.Default, "ShowPauseMenu", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.cbShowPause.Location = new System.Drawing.Point(19, 90);
            this.cbShowPause.Name = "cbShowPause";
            this.cbShowPause.Size = new System.Drawing.Size(156, 17);
            this.cbShowPause.TabIndex = 3;
            this.cbShowPause.Text = "Show 'Pause' menu options";
            this.cbShowPause.UseVisualStyleBackColor = true;
            this.cbShowPause.CheckedChanged += new System.EventHandler(this.cbShowPause_CheckedChanged);
            // 
            // OptionsDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnClose;
            this.ClientSize = new System.Drawing.Size(521, 317);
            this.ControlBox = false;
            this.Controls.Add(this.tabControl1);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "OptionsDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Configure ICE";
            this.Load += new System.EventHandler(this.OptionsDlg_Load);
            ((System.ComponentModel.ISupportInitialize)(this.uteFilterEditor)).EndInit();
            this.tabControl1.ResumeLayout(false);
            this.tpOptions.ResumeLayout(false);
            this.tpOptions.PerformLayout();
            this.tbSounds.ResumeLayout(false);
            this.tbSounds.PerformLayout();
            this.tbException.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ugProgramFilters)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.udsIgnoreFilters)).EndInit();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.tbLicense.ResumeLayout(false);
            this.tbLicense.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
