/*
 * Lets the user define or edit one summary (a name, an SQL query over event records, an
 * oldest-record age, an enabled flag and a desktop-alert flag), copying values from the
 * SummaryConfig passed in on Load and writing them back on OK. Every change to the three age
 * editors or the query text re-runs HandleGreyItems, which sets the warning label and enables or
 * disables OK and Test. Test asks the service to generate a report into a temp file, opens that
 * file once as an SQLite database reused by later tests, substitutes the age cutoff into the query
 * and shows the rows in the grid. OK adds the age filter if the query lacks it, stores the fields,
 * saves and closes, and FormClosing then closes the connection and deletes the temp file.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using FileSureCommon;
using System.IO;
using System.Data.SQLite;
using Utility;
using System.Text.RegularExpressions;
using TracerX;
using System.Diagnostics;
using System.Diagnostics.Eventing.Reader;
using Infragistics.Win.UltraWinGrid;
using FileSureInterface;

namespace FileSureCSharp.Summary_Dialogs
{
    public partial class DefineEditSummary : Form
    {

        /// <summary>
        /// Configuration being edited; its fields are written only in bnOK_Click, so Cancel leaves
        /// them as loaded.
        /// </summary>
        private SummaryConfig m_sc;
        FileSureInterface.IFileSureService m_fileSureService;
        /// <summary>
        /// Stays null until the first test; after that the same connection and report file are
        /// reused, so the report is generated at most once per dialog.
        /// </summary>
        SQLiteConnection m_conn;
        /// <summary>
        /// Path.GetTempFileName creates an empty file at this path; the test deletes it before the
        /// report is written there.
        /// </summary>
        string m_tempFile;

        public DefineEditSummary(FileSureInterface.IFileSureService iFileSureService, ref SummaryConfig sc)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_sc = sc;
                m_fileSureService = iFileSureService;
                m_tempFile = Path.GetTempFileName();

                InitializeComponent();
            }
        }

        /// <summary>
        /// The stored age in minutes is split through a TimeSpan, so 1530 minutes shows as 1 day, 1
        /// hour, 30 minutes.
        /// </summary>
        private void DefineEditSummary_Load(object sender, System.EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                uteName.Text = m_sc.m_summaryName;
                uteSQL.Text = m_sc.m_SQLQuery;
                TimeSpan ts = new TimeSpan(0, m_sc.m_AgeInMins, 0);
                uneDays.Value = ts.Days;
                uneHours.Value = ts.Hours;
                uneMins.Value = ts.Minutes;
                ucbEnabled.Checked = m_sc.m_bEnabled;
                // The alert box is ticked only for query type 2, matching what bnOK_Click stores.
                cbDesktopAlert.Checked = m_sc.m_queryType == 2;
            }
        }

        /// <summary>
        /// Returns whether the query matches the expected shape; the pattern is not anchored and
        /// needs a comma after the count or number, so "select count(*) from t" fails and only
        /// triggers a warning.
        /// </summary>
        private bool CheckSQLString(string sql)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // Build a regular expression that looks for any number followed by spaces
                // followed by any "word" ie: alphanumeric character followed by a comma. This should find
                // things like
                //   "select 83, day from eventTraffic"
                //   "select count (*) unused, day from eventTraffic"
                //   "select +25 freddy, day from eventTraffic"
                // We're trying to make sure that the entire QUIERY is composed of COUNTS for a day.
                string s = @"select +([0-9]+|count\(.*\).*)( *| +\w+ *),.*$";
                Regex r = new Regex(s, RegexOptions.IgnoreCase);
                bool retVal = r.IsMatch(sql);

                return retVal;
            }
        }

        /// <summary>
        /// Checks run in order and the first failure sets the warning and disables OK; it runs only
        /// from the age editors' and query text's change handlers, so editing the name alone does
        /// not re-run it.
        /// </summary>
        private void HandleGreyItems()
        {

            bool oldestRecordRangeValid = true;

            // Minutes total: 1 day, 2 hours, 5 minutes gives 1440 + 120 + 5 = 1565; all three at
            // zero is rejected.
            oldestRecordRangeValid = ((int)uneDays.Value * 1440 + (int)uneHours.Value * 60 + (int)uneMins.Value) > 0;

            if (!oldestRecordRangeValid)
            {
                lbWarning.Visible = true;
                lbWarning.Text = "The oldest record range is invalid.";
                bnOK.Enabled = false;
                return;
            }

            // Enable the test SQL button if we have an SQL statement
            bnTestSQL.Enabled = (uteSQL.Text.Trim().Length > 0);

            if (!bnTestSQL.Enabled)
            {
                lbWarning.Visible = true;
                lbWarning.Text = "The summary query can't be empty.";
                bnOK.Enabled = false;
                return;
            }

            bool bEnabled = oldestRecordRangeValid;

            // Enable the OK button if we have a Name, SQL statement. Warn if SQL doesn't return columns
            bEnabled = bEnabled && (uteName.Text.Trim().Length > 0);

            if (!bEnabled)
            {
                lbWarning.Visible = true;
                lbWarning.Text = "A summary name is required.";
                bnOK.Enabled = false;
            }
            else
            {
                // A query failing the shape check only shows a warning; OK still becomes enabled.
                if (!this.CheckSQLString(uteSQL.Text.Trim()))
                {
                    lbWarning.Visible = true;
                    lbWarning.Text = "The first column of query needs to be a number; typically this is a summary count.";
                }
                else
                    lbWarning.Visible = false;

                bnOK.Enabled = bEnabled;
            }
        }

        private void bnOK_Click(object sender, System.EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_sc.m_summaryName = uteName.Text.Trim();
                string query = uteSQL.Text.Trim();
                // The filter is added only when the placeholder is not already there, matched
                // case-insensitively. If "where" appears anywhere in the text, the " and " form is
                // used; the filter goes before any grouping or ordering clause, else at the end.
                if (!query.ToLower().Contains("oldestrecordage"))
                {
                    // For "select count(*) n, day from t group by day" the match starts at the
                    // space before "group", giving "... from t where eventTime > OldestRecordAge
                    // group by day".
                    Match clause = Regex.Match(query, @"\s+(group|order)\s+by\b", RegexOptions.IgnoreCase);
                    int pos = clause.Success ? clause.Index : query.Length;
                    // Any "where" in the text, even inside another word, picks the " and " form.
                    if (query.ToLower().Contains("where"))
                        query = query.Insert(pos, " and eventTime > OldestRecordAge");
                    else
                        query = query.Insert(pos, " where eventTime > OldestRecordAge");
                }
                m_sc.m_SQLQuery = query;
                // Same minutes arithmetic as HandleGreyItems, so the stored age equals what the
                // editors show.
                m_sc.m_AgeInMins = (int)uneDays.Value * 1440 + (int)uneHours.Value * 60 + (int)uneMins.Value;
                m_sc.m_bEnabled = ucbEnabled.Checked;

                // Query type 1 is a plain summary and 2 is one published as a desktop alert.
                if (!cbDesktopAlert.Checked)
                    m_sc.m_queryType = 1;
                else
                    m_sc.m_queryType = 2;

                m_sc.Save();

                // Closing raises FormClosing, which closes the test connection and deletes the
                // temp file.
                this.Close();
            }
        }

        /// <summary>
        /// The menu is cleared and refilled on every opening so the items are never duplicated.
        /// </summary>
        private void cmsInsertVariable_Opening(object sender, CancelEventArgs e)
        {
            cmsInsertVariable.Items.Clear();

            cmsInsertVariable.Items.Add("fileName");
            cmsInsertVariable.Items.Add("userName");
            cmsInsertVariable.Items.Add("operationName");
            cmsInsertVariable.Items.Add("majorFunction");
            cmsInsertVariable.Items.Add("readAccess");
            cmsInsertVariable.Items.Add("writeAccess");
            cmsInsertVariable.Items.Add("deleteAccess");
            cmsInsertVariable.Items.Add("renameTo");
            cmsInsertVariable.Items.Add("machineName");
            cmsInsertVariable.Items.Add("deniedOp");
            cmsInsertVariable.Items.Add("isDirectory");
            cmsInsertVariable.Items.Add("wasCreated");
            cmsInsertVariable.Items.Add("exePath");
            cmsInsertVariable.Items.Add("driveType");
            cmsInsertVariable.Items.Add("extension");
            cmsInsertVariable.Items.Add("exeName");
            cmsInsertVariable.Items.Add("wasRedirected");
            cmsInsertVariable.Items.Add("redirectedTo");
            cmsInsertVariable.Items.Add("OldestRecordAge");
        }

        private void ugSampleData_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {

        }

        /// <summary>
        /// Runs the query as typed against a report covering the current month, without the filter
        /// that OK would append.
        /// </summary>
        private void bnTestSQL_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                if (null == m_conn)
                {
                    DateTime now = DateTime.Now;
                    // The report spans from midnight on the first day of the current month up to
                    // now.
                    DateTime summaryDate = new DateTime(now.Year, DateTime.Now.Month, 1);

                    // The wait cursor covers only report generation; an exception from the service
                    // leaves it set and m_conn still null.
                    this.Cursor = Cursors.WaitCursor;

                    if (File.Exists(m_tempFile))
                    {
                        try
                        {
                            File.Delete(m_tempFile);
                        }
                        catch (Exception ea)
                        {
                            RALRAREXLog.Error(ea);
                        }
                    }

                    // The service writes the report into the temp file, which is then opened as an
                    // SQLite database.
                    m_fileSureService.GenerateReport(summaryDate, DateTime.Now, m_tempFile);

                    string constr = "Data Source=" + m_tempFile;
                    m_conn = new SQLiteConnection(constr);

                    this.Cursor = Cursors.Default;

                    m_conn.Open();
                }

                DataSet ds = new DataSet();

                // The cutoff is the age window before now, converted to UTC and counted in seconds
                // since 1970-01-01; with a 60-minute age at 12:00 local it is the UTC time for
                // 11:00 as whole seconds.
                int mins = (int)uneDays.Value * 1440 + (int)uneHours.Value * 60 + (int)uneMins.Value;
                TimeSpan span = new TimeSpan(0, mins, 0);
                DateTime oldest = DateTime.Now - span;
                DateTime utcOldest = oldest.ToUniversalTime();
                DateTime globalPointOfReference = new DateTime(1970, 1, 1);
                TimeSpan utcSpanFromGlobalPOR = utcOldest - globalPointOfReference;
                UInt64 oldestAfter = Convert.ToUInt64(utcSpanFromGlobalPOR.TotalSeconds);  // Cast explicit

                // Both placeholder forms receive the same number; "OldestRecordAge" is matched
                // regardless of case.
                string query = uteSQL.Text.Trim().Replace("%I64u", oldestAfter.ToString());
                query = Utility.UsefulFunctions.ReplaceStringIgnoreCase(query, "OldestRecordAge", oldestAfter.ToString());


                SQLiteDataAdapter da = new SQLiteDataAdapter(query, m_conn);
                try
                {
                    da.Fill(ds);
                }
                catch (Exception ea)
                {
                    // A failing query shows its message and leaves the grid with whatever it
                    // showed before.
                    MessageBox.Show(ea.Message, "Query Error");
                    return;
                }
                if (ds.Tables.Count == 0)
                    return;

                DataTable dt = ds.Tables[0];

                UltraGrid uGrid = this.ugSampleData;
                uGrid.DataSource = dt;
            }
        }

        /// <summary>
        /// The connection is closed before the file is deleted because the open SQLite connection
        /// keeps the file in use.
        /// </summary>
        private void DefineEditSummary_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (null != m_conn)
                m_conn.Close();

            File.Delete(m_tempFile);
        }

        private void uneDays_ValueChanged(object sender, EventArgs e)
        {
            this.HandleGreyItems();
        }

        private void uneHours_ValueChanged(object sender, EventArgs e)
        {
            this.HandleGreyItems();
        }

        private void uneMins_ValueChanged(object sender, EventArgs e)
        {
            this.HandleGreyItems();
        }

        private void uteSQL_ValueChanged(object sender, EventArgs e)
        {
            this.HandleGreyItems();
        }

        private void cmsInsertVariable_ItemClicked(object sender, ToolStripItemClickedEventArgs e)
        {
            // Replaces the current selection, or inserts at the caret when nothing is selected,
            // with the chosen column name.
            uteSQL.SelectedText = e.ClickedItem.Text;
        }

        /// <summary>
        /// Opens the configured forum address through the shell; shared by the link label and the
        /// globe button.
        /// </summary>
        private void GoToSummarySectionOnForum()
        {
            Process.Start(FileSureConfiguration.SummarySectionOnForum);
        }

        private void linkLabel1_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            GoToSummarySectionOnForum();
        }

        private void bnVisitForum_Click(object sender, EventArgs e)
        {
            GoToSummarySectionOnForum();
        }


        private void upbServerInfo_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// A new tooltip is built on each hover, attached to the hovered control and shown at once.
        /// </summary>
        private void bnVisitForum_MouseHover(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {

                string toolTipMessage = "";
                toolTipMessage += "This is an advanced feature.";
                toolTipMessage += "Click here to visit the " + FileSureConfiguration.ShortCompanyName + " Online Forum.\n";

                Control ctrl = (Control)sender;

                Infragistics.Win.UltraWinToolTip.UltraToolTipInfo tti = new Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(toolTipMessage,
                    Infragistics.Win.ToolTipImage.Info, "Need some help?",
                    Infragistics.Win.DefaultableBoolean.True);

                tti.Appearance.BackColor = Color.White;
                tti.Appearance.BackColor2 = Color.Cornsilk;
                tti.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalBump;
                tti.Appearance.ForeColor = Color.Black;

                this.uttmTips.AutoPopDelay = 0;

                this.uttmTips.SetUltraToolTip(ctrl, tti);
                this.uttmTips.ShowToolTip(ctrl);
            }
        }
    }
}
