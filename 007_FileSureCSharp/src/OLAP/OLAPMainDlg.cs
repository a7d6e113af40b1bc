/*
 * Lets the user pick log sources and a time range, asks the service to build a report database in
 * a temporary file, and shows that data in a pivot grid with a chart bound to it. Apply turns the
 * form's choices into a start/end pair and a "; "-joined machine string. It runs the service call
 * on a worker thread while a status window shows, then opens the result with SQLite, fills a
 * DataTable from a stored query and binds it to the grid. The temp file path and one open
 * connection are shared state that lives until the form closes. On close, settings are saved
 * first, then the connection is closed and the file deleted. Double-clicking a cell passes that
 * cell's underlying rows, and the same connection, to a second-level dialog.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Threading;
using System.Data;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.XtraPivotGrid;
using DevExpress.Utils;
using DevExpress.XtraPivotGrid.Data;
using System.IO;
using FileSureCommon;
using Utility;
using static Utility.RALRAREXLog;
using Utility.Dialogs;
using System.Resources;
using FileSureInterface;
using System.Data.SQLite;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using DevExpress.XtraCharts;

namespace FileSureCSharp.OLAP
{
    /// <summary>
    /// Level-one research dialog whose handlers share four pieces of state: the service reference,
    /// the temp database path, the open connection to that database and the chosen remote machines.
    /// </summary>
    public class OLAPMainDlg : Form
    {
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel panel3;
        internal Infragistics.Win.Misc.UltraButton bnClose;
        private DevExpress.XtraPivotGrid.PivotGridControl pgcFileData;
        internal Infragistics.Win.Misc.UltraGroupBox UltraGroupBox6;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel3;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel2;
        internal System.Windows.Forms.DateTimePicker dtpStartTime;
        internal System.Windows.Forms.RadioButton rbCustomRange;
        internal System.Windows.Forms.DateTimePicker dtpEndDate;
        internal System.Windows.Forms.ComboBox comboPrevious;
        internal System.Windows.Forms.DateTimePicker dtpEndTime;
        internal System.Windows.Forms.RadioButton rbPrevious;
        internal System.Windows.Forms.DateTimePicker dtpStartDate;
        internal Infragistics.Win.Misc.UltraGroupBox UltraGroupBox5;
        private Infragistics.Win.Misc.UltraButton bnSelectComputers;
        internal Infragistics.Win.Misc.UltraButton bnApply;
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor unePreviousNumber;
        private System.Windows.Forms.CheckBox cbLocalComputer;
        private System.Windows.Forms.CheckBox cbRemoteComputer;
        internal Infragistics.Win.Misc.UltraButton bnPrintSaveData;
        private Infragistics.Win.Misc.UltraExpandableGroupBox uegbInstructions;
        private Infragistics.Win.Misc.UltraExpandableGroupBoxPanel ultraExpandableGroupBoxPanel1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel6;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private System.Windows.Forms.SplitContainer splitContainer1;
        private DevExpress.XtraCharts.ChartControl chartControl1;
        private System.Windows.Forms.CheckBox cbAllComputers;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox2;
        private System.Windows.Forms.CheckBox cbShowGrandTotals;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private System.Windows.Forms.CheckBox cbShowChartLegend;
        private DevExpress.Utils.ToolTipController toolTipController1;
        internal Infragistics.Win.Misc.UltraButton bnPrintSaveChart;

        /// <summary>
        /// Service that builds the report database; it is called from the worker thread only.
        /// </summary>
        private IFileSureService m_ifsService;
        /// <summary>
        /// Path of the temp database file, made in the constructor and written by each Apply. It is
        /// read through m_conn and deleted in FormClosed.
        /// </summary>
        private string m_outDBLog;
        /// <summary>
        /// Connection to the last Apply's results, or null before the first Apply. Each Apply
        /// replaces it, and it is handed to the drill-down dialog.
        /// </summary>
        private SQLiteConnection m_conn;
        /// <summary>
        /// Remote machines chosen in the selection dialog; used only when Remote computers is
        /// checked.
        /// </summary>
        private List<string> m_machines;

        /// <summary>
        /// Path.GetTempFileName creates an empty file whose path is kept for the form's whole life,
        /// so every Apply writes into the same file.
        /// </summary>
        public OLAPMainDlg(IFileSureService ifsService)
        {
            using (Log.InfoCall())
            {
                m_outDBLog = Path.GetTempFileName();
                m_machines = new List<string>();

                m_ifsService = ifsService;
                InitializeComponent();

                // The chart can only be bound after InitializeComponent has created both controls.
                // It takes its series, argument and value columns from the grid's chart data.
                chartControl1.DataSource = pgcFileData;
                chartControl1.SeriesDataMember = "Series";
                chartControl1.SeriesTemplate.ArgumentDataMember = "Arguments";
                chartControl1.SeriesTemplate.ValueDataMembers.AddRange(new string[] { "Values" });
            }
        }

        /// <summary>
        /// When the dialog is closed, closes the last connection before deleting the temporary
        /// database it points at.
        /// </summary>
        private void OLAPMainDlg_FormClosed(object sender, FormClosedEventArgs e)
        {
            using (Log.InfoCall())
            {

                if (m_conn != null)
                {
                    m_conn.Close();
                }

                // The temp file exists from the constructor on, so it is deleted even when no
                // query ever ran.
                File.Delete(m_outDBLog);
            }
        }
        /// <summary>
        /// Fields are added before settings are read, and HandleGrayItems runs last so the restored
        /// check boxes drive the grand-total, legend and button states.
        /// </summary>
        private void OLAPMainDlg_Load(object sender, EventArgs e)
        {
            using (Log.InfoCall())
            {
                SetupPivotControl();
                SettingsToForm();
                HandleGrayItems();
            }
        }

        /// <summary>
        /// Each key is the form's Name followed by a control's Name, for example "OLAPMainDlg" +
        /// "comboPrevious". Defaults apply when nothing is stored: instructions expanded, both
        /// check boxes on, hours, and a count of 1.
        /// </summary>
        private void SettingsToForm()
        {
            using (Log.InfoCall())
            {
                bool instructionsExpanded = FileSureConfiguration.GetBoolValue(this.Name + "InstructionExpanded", true);
                uegbInstructions.Expanded = instructionsExpanded;
                FileSureConfiguration.SetBoolValue(this.Name + "InstructionExpanded", instructionsExpanded);

                cbShowGrandTotals.Checked = FileSureConfiguration.GetBoolValue(this.Name + cbShowGrandTotals.Name, true);
                cbShowChartLegend.Checked = FileSureConfiguration.GetBoolValue(this.Name + cbShowChartLegend.Name, true);
                comboPrevious.SelectedIndex = FileSureConfiguration.GetIntValue(this.Name + comboPrevious.Name, 0);
                unePreviousNumber.Value = FileSureConfiguration.GetIntValue(this.Name + unePreviousNumber.Name, 1);
            }
        }

        /// <summary>
        /// Writes the same keys SettingsToForm reads, so a key changed in one place must change in
        /// the other. Convert.ToInt32 turns the editor's object value into an int.
        /// </summary>
        private void FormToSettings()
        {
            using (Log.InfoCall())
            {
                FileSureConfiguration.SetBoolValue(this.Name + "InstructionExpanded", uegbInstructions.Expanded);
                FileSureConfiguration.SetBoolValue(this.Name + cbShowGrandTotals.Name, cbShowGrandTotals.Checked);
                FileSureConfiguration.SetBoolValue(this.Name + cbShowChartLegend.Name, cbShowChartLegend.Checked);
                FileSureConfiguration.SetIntValue(this.Name + comboPrevious.Name, comboPrevious.SelectedIndex);
                FileSureConfiguration.SetIntValue(this.Name + unePreviousNumber.Name, Convert.ToInt32(unePreviousNumber.Value));
            }
        }

        /// <summary>
        /// FormClosing fires before FormClosed, so settings are saved while the controls still hold
        /// the user's choices and before the connection is closed.
        /// </summary>
        private void OLAPMainDlg_FormClosing(object sender, FormClosingEventArgs e)
        {
            using (Log.InfoCall())
            {
                FormToSettings();
            }
        }

        /// <summary>
        /// Recomputes enabled states and view options from the current control values; Load, Apply,
        /// computer selection and every check handler call it. Apply is enabled when Local is
        /// checked, when All is checked, or when Remote is checked with at least one chosen
        /// machine. For example, Remote alone with an empty m_machines leaves Apply disabled.
        /// </summary>
        private void HandleGrayItems()
        {
            bnSelectComputers.Enabled = cbRemoteComputer.Checked;
            bool enabled = false;

            // All computers overrides the other two sources, so they are disabled while it is
            // checked.
            cbLocalComputer.Enabled = !cbAllComputers.Checked;
            cbRemoteComputer.Enabled = !cbAllComputers.Checked;
            bnSelectComputers.Enabled = !cbAllComputers.Checked;

            if (cbRemoteComputer.Checked == true && m_machines.Count != 0)
            {
                enabled = true;
            }

            if (cbLocalComputer.Checked == true)
            {
                enabled = true;
            }

            if (cbAllComputers.Checked == true)
            {
                enabled = true;
            }

            bnApply.Enabled = enabled;

            pgcFileData.OptionsView.ShowColumnGrandTotals = cbShowGrandTotals.Checked;
            chartControl1.Legend.Visible = cbShowChartLegend.Checked;

            // The grid gets a data source only in the first Apply, so both print buttons stay
            // disabled until then.
            bnPrintSaveData.Enabled = (pgcFileData.DataSource != null);
            bnPrintSaveChart.Enabled = (pgcFileData.DataSource != null);
        }

        /// <summary>
        /// Field names must match the column names in the result of the OLAPQuery resource text.
        /// User starts in rows, File Type in columns and Count in the data area. The rest are
        /// filters the user can drag into rows or columns.
        /// </summary>
        private void SetupPivotControl()
        {
            using (Log.InfoCall())
            {
                PivotGridField fieldUser = new DevExpress.XtraPivotGrid.PivotGridField("User", DevExpress.XtraPivotGrid.PivotArea.RowArea);
                PivotGridField fieldOperation = new DevExpress.XtraPivotGrid.PivotGridField("Operation", DevExpress.XtraPivotGrid.PivotArea.FilterArea);
                PivotGridField fieldProcess = new DevExpress.XtraPivotGrid.PivotGridField("Process", DevExpress.XtraPivotGrid.PivotArea.FilterArea);
                PivotGridField fieldFileType = new DevExpress.XtraPivotGrid.PivotGridField("File Type", DevExpress.XtraPivotGrid.PivotArea.ColumnArea);
                PivotGridField fieldMachine = new DevExpress.XtraPivotGrid.PivotGridField("Machine", DevExpress.XtraPivotGrid.PivotArea.FilterArea);
                PivotGridField fieldMonth = new DevExpress.XtraPivotGrid.PivotGridField("Month", DevExpress.XtraPivotGrid.PivotArea.FilterArea);
                PivotGridField fieldDayOfWeek = new DevExpress.XtraPivotGrid.PivotGridField("Day of Week", DevExpress.XtraPivotGrid.PivotArea.FilterArea);
                PivotGridField fieldHour = new DevExpress.XtraPivotGrid.PivotGridField("Hour", DevExpress.XtraPivotGrid.PivotArea.FilterArea);
                PivotGridField fieldDriveType = new DevExpress.XtraPivotGrid.PivotGridField("Drive Type", DevExpress.XtraPivotGrid.PivotArea.FilterArea);
                PivotGridField fieldTotal = new DevExpress.XtraPivotGrid.PivotGridField("Count", DevExpress.XtraPivotGrid.PivotArea.DataArea);


                fieldTotal.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
                // Count is fixed in place so the data area keeps holding the measure.
                fieldTotal.Options.AllowDrag = DevExpress.Utils.DefaultBoolean.False;
                fieldTotal.Options.AllowEdit = false;

                pgcFileData.Fields.AddRange(new PivotGridField[] { fieldUser, fieldOperation, fieldProcess, fieldFileType, fieldMachine, fieldMonth, fieldDayOfWeek, fieldHour, fieldDriveType, fieldTotal });

                fieldUser.BestFit();
            }
        }

        /// <summary>
        /// After new data is bound, fits every field now in the row area, including any the user
        /// dragged there, not only User.
        /// </summary>
        private void ResizeRowFieldsToBestFit()
        {
            using (Log.InfoCall())
            {
                foreach (PivotGridField i in pgcFileData.Fields)
                {
                    if (i.Area == DevExpress.XtraPivotGrid.PivotArea.RowArea)
                    {
                        i.BestFit();
                    }
                }
            }
        }

        /// <summary>
        /// Fills both refs and returns whether the range is usable. Custom joins the date part of
        /// one picker with the time part of another and fails unless start is strictly before end,
        /// so equal times are rejected. Previous always returns true: end is now and start is end
        /// minus the count in the chosen unit.
        /// </summary>
        private bool FigureOutFilterTimes(ref DateTime dtStartTime, ref DateTime dtEndTime)
        {
            using (Log.InfoCall())
            {
                if (rbCustomRange.Checked == true)
                {
                    dtStartTime = new DateTime(dtpStartDate.Value.Year, dtpStartDate.Value.Month, dtpStartDate.Value.Day, dtpStartTime.Value.Hour, dtpStartTime.Value.Minute, dtpStartTime.Value.Second);
                    dtEndTime = new DateTime(dtpEndDate.Value.Year, dtpEndDate.Value.Month, dtpEndDate.Value.Day, dtpEndTime.Value.Hour, dtpEndTime.Value.Minute, dtpEndTime.Value.Second);

                    return (dtStartTime < dtEndTime);
                }
                else
                {
                    // Figure out time delta and end date (today time)
                    dtEndTime = DateTime.Now;
                    // The count is negated so the Add calls move back in time; for example 3 weeks
                    // gives num = -3 and AddDays(-21).
                    int num = Convert.ToInt32(unePreviousNumber.Value) * -1;

                    // Calculate the start date by subtracting the specified interval from end date
                    switch (comboPrevious.SelectedIndex)
                    {
                        case 0:     // Hours
                            dtStartTime = dtEndTime.AddHours(num);
                            break;

                        case 1:     // Days
                            dtStartTime = dtEndTime.AddDays(num);
                            break;

                        case 2:     // Weeks:  7 days in each week
                            dtStartTime = dtEndTime.AddDays(7 * num);
                            break;

                        case 3:     // Months
                            dtStartTime = dtEndTime.AddMonths(num);
                            break;

                        case 4:     // Years
                            dtStartTime = dtEndTime.AddYears(num);
                            break;
                    }

                    return true;
                }
            }
        }

        /// <summary>
        /// Runs on the worker thread that RunQueryAndBindToPivot starts; the service writes its
        /// results into the file at m_outDBLog. Exceptions are only traced, so the caller goes on
        /// to read whatever the file holds.
        /// </summary>
        private void RunQueryThread(object data)
        {
            using (Log.InfoCall())
            {
                string logPath = FileSureConfiguration.GetLogPath();
                QueryParameters qp = data as QueryParameters;

                try
                {
                    m_ifsService.GenerateReportAcrossMachines(qp.m_dtStart, qp.m_dtEnd, m_outDBLog, logPath, qp.m_machines);
                }
                catch (Exception e)
                {
                    Trace.WriteLine(e);
                }
            }
        }

        /// <summary>
        /// Blocks the calling thread until the service call finishes, then replaces the grid's data
        /// with a fresh read of the temp database.
        /// </summary>
        private void RunQueryAndBindToPivot(DateTime dtStart, DateTime dtEnd, string machines)
        {
            using (Log.InfoCall())
            {
                StatusWnd waitDlg;
                string logPath = FileSureConfiguration.GetLogPath();

                waitDlg = new StatusWnd();
                waitDlg.Show();

                QueryParameters qp = new QueryParameters(dtStart, dtEnd, machines);

                Thread methodThread = new Thread(new ParameterizedThreadStart(RunQueryThread));
                methodThread.Start(qp);

                // Polls every 250 ms and leaves only once the worker thread has exited; the status
                // text is set again on each pass.
                while (methodThread.IsAlive)
                {
                    waitDlg.SetStatusText("Querying service for data.  Please wait.");
                    methodThread.Join(0);

                    Thread.Sleep(250);
                }

                waitDlg.Close();

                // Get the results from the database that was just created
                if (m_conn != null)
                {
                    // Any connection from an earlier Apply is closed here, so only one stays open
                    // at a time.
                    m_conn.Close();
                }

                m_conn = new SQLiteConnection("Data Source=" + m_outDBLog);
                m_conn.Open();

                // Query the database to create a table to bind the pivot control to
                string strQuery = Properties.Resources.OLAPQuery;
                SQLiteDataAdapter da = new SQLiteDataAdapter(strQuery, m_conn);
                DataTable dt = new DataTable();

                try
                {
                    // BeginLoadData and EndLoadData suspend index and constraint checks while rows
                    // go in. Fill starts at record 0 and loads at most 1,000,000 rows. On an error
                    // it is traced and the grid is still bound to the rows loaded so far, possibly
                    // none.
                    dt.BeginLoadData();
                    da.Fill(0, 1000000, new DataTable[] { dt });
                    dt.EndLoadData();
                }
                catch (Exception e)
                {
                    Trace.WriteLine(e);
                }

                pgcFileData.DataSource = dt;
                ResizeRowFieldsToBestFit();


                // Select the first 5 rows
                int rowsToExpand = pgcFileData.Cells.RowCount;
                // Caps the selection at five rows across all columns: with 12 rows, rows 0 to 4
                // are selected; with 3 rows, all 3.
                if (rowsToExpand > 5)
                {
                    rowsToExpand = 5;
                }

                pgcFileData.Cells.Selection = new Rectangle(0, 0, pgcFileData.Cells.ColumnCount, rowsToExpand);
            }
        }

        /// <summary>
        /// Validates the time range, builds the machine string and runs the query; nothing is
        /// queried when the range is invalid.
        /// </summary>
        private void bnApply_Click(object sender, EventArgs e)
        {
            using (Log.InfoCall())
            {
                DateTime dtStart = DateTime.MinValue;
                DateTime dtEnd = DateTime.MinValue;

                if (FigureOutFilterTimes(ref dtStart, ref dtEnd) == false)
                {
                    MessageBox.Show("Filter times are invalid.");
                    return;
                }

                // Make a list of machines participating here
                string machines = "";

                // Names are joined with "; ". For example, Local plus remote A and B gives "<local
                // name>; A; B"; with only Remote, the first name gets no leading separator.
                if (cbLocalComputer.Checked == true)
                {
                    machines = System.Environment.MachineName;
                }

                if (cbRemoteComputer.Checked == true)
                {
                    foreach (String string1 in m_machines)
                    {
                        if (machines.Length > 0)
                        {
                            machines += "; " + string1;
                        }
                        else
                        {
                            machines = string1;
                        }
                    }
                }

                // All computers discards anything set above and uses the local name followed by
                // every name EnumSlaveMachines returns.
                if (cbAllComputers.Checked == true)
                {
                    machines = System.Environment.MachineName;
                    List<String> slaveMachines = FileSureConfiguration.EnumSlaveMachines();

                    foreach (String string1 in slaveMachines)
                    {
                        machines += "; " + string1;
                    }
                }

                RunQueryAndBindToPivot(dtStart, dtEnd, machines);

                // Refreshes the buttons now that the grid has a data source.
                HandleGrayItems();
            }
        }

        /// <summary>
        /// Copies the drill-down rows into a DataTable with one column per property the source
        /// exposes, with the same names and types.
        /// </summary>
        private DataTable DrillDownSourceToDataTable(PivotDrillDownDataSource ds)
        {
            using (Log.InfoCall())
            {
                DataTable dt = new DataTable();

                PropertyDescriptorCollection pdc = ((ITypedList)ds).GetItemProperties(null);

                for (int i = 0; i < pdc.Count; i++)
                {
                    dt.Columns.Add(pdc[i].Name, pdc[i].PropertyType);
                }

                // Rows.Add copies the array into a new row, so one buffer serves every row.
                object[] values = new object[pdc.Count];
                for (int i = 0; i < ds.RowCount; i++)
                {
                    for (int c = 0; c < pdc.Count; c++)
                    {
                        values[c] = ds[i][c];
                    }

                    dt.Rows.Add(values);
                }

                return dt;
            }
        }

        private void ShowDrilldown(PivotDrillDownDataSource ds)
        {
            using (Log.InfoCall())
            {
                // Convert the source data into a DataTable then show a form to display it.
                DataTable dt = DrillDownSourceToDataTable(ds);
                // An empty drill-down opens no dialog.
                if (dt.Rows.Count == 0) return;

                // The level-two dialog receives the connection from the last Apply, which points
                // at the same temp database.
                DrillInLevel1Dlg dlg = new DrillInLevel1Dlg(dt, m_conn);

                dlg.ShowDialog();
            }
        }

        private void pgcFileData_CellDoubleClick(object sender, PivotCellEventArgs e)
        {
            ShowDrilldown(e.CreateDrillDownDataSource());
        }

        /// <summary>
        /// Turns the numeric values of four fields into names through FileSureConfiguration; other
        /// fields keep their text. The grid provides chart data as display text, so the chart shows
        /// these names too.
        /// </summary>
        private void pgcFileData_FieldValueDisplayText(object sender, PivotFieldDisplayTextEventArgs e)
        {
            if (e.Field != null && e.Field.FieldName == "Hour")
            {
                string name = FileSureConfiguration.NumToHour(Convert.ToInt32(e.Value));
                e.DisplayText = name;
            }
            else if (e.Field != null && e.Field.FieldName == "Day of Week")
            {
                string name = FileSureConfiguration.NumToDOW(Convert.ToInt32(e.Value));
                e.DisplayText = name;
            }
            else if (e.Field != null && e.Field.FieldName == "Month")
            {
                int month = Convert.ToInt32(e.Value);
                e.DisplayText = FileSureConfiguration.NumToMonth(month);
            }
            else if (e.Field != null && e.Field.FieldName == "Drive Type")
            {
                string name = FileSureConfiguration.NumToDriveType(Convert.ToInt32(e.Value));
                e.DisplayText = name;
            }
        }

        private void bnSelectComputers_Click(object sender, EventArgs e)
        {
            using (Log.InfoCall())
            {
                List<string> slaveMachines = FileSureConfiguration.EnumSlaveMachines();

                // The current selection is passed in so those machines start checked; m_machines
                // is replaced only when the user confirms with OK.
                CheckListDlg dlg = new CheckListDlg(slaveMachines, m_machines);
                dlg.m_title = "Select computers";

                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    m_machines = dlg.m_checkedItems;
                    HandleGrayItems();
                }
            }
        }

        /// <summary>
        /// This and the other check-change handlers below only recompute state through
        /// HandleGrayItems.
        /// </summary>
        private void rbPrevious_CheckedChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        private void rbCustomRange_CheckedChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        private void cbLocalComputer_CheckedChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        private void cbRemoteComputer_CheckedChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        /// <summary>
        /// Print preview of the grid. HandleGrayItems enables the button only once data is bound.
        /// </summary>
        private void bnPrintSave_Click(object sender, EventArgs e)
        {
            using (Log.InfoCall())
            {
                if (pgcFileData.IsPrintingAvailable == true)
                {
                    pgcFileData.ShowPrintPreview();
                }
                else
                {
                    MessageBox.Show("Printing isn't available");
                }
            }
        }

        /// <summary>
        /// Print preview of the chart, which draws from the grid's current layout.
        /// </summary>
        private void bnPrintSaveChart_Click(object sender, EventArgs e)
        {
            using (Log.InfoCall())
            {
                if (pgcFileData.IsPrintingAvailable)
                {
                    chartControl1.ShowPrintPreview();
                }
                else
                {
                    MessageBox.Show("Printing isn't available");
                }
            }
        }

        private void cbAllComputers_CheckedChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        private void cbShowGrandTotals_CheckedChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        private void cbShowChartLegend_CheckedChanged(object sender, EventArgs e)
        {
            HandleGrayItems();
        }

        /// <summary>
        /// Shows the argument of the point under the mouse as a hint, and hides the hint when the
        /// mouse is over anything other than a point.
        /// </summary>
        private void chartControl1_ObjectHotTracked(object sender, HotTrackEventArgs e)
        {
            SeriesPoint sp = e.AdditionalObject as SeriesPoint;
            if (sp != null)
            {
                string argument = sp.Argument;
                toolTipController1.ShowHint(argument);
            }
            else
            {
                toolTipController1.HideHint();
            }
        }

        /// <summary>
        /// Disposes the designer's component container, which owns the tooltip controller.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Designer-built layout. The comboPrevious item order must match the cases in
        /// FigureOutFilterTimes, and unePreviousNumber's MinValue of 1 keeps the count positive.
        /// Each control's Name is part of a settings key, so renaming one loses its stored value.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            DevExpress.XtraCharts.XYDiagram xyDiagram1 = new DevExpress.XtraCharts.XYDiagram();
            DevExpress.XtraCharts.PointSeriesLabel pointSeriesLabel1 = new DevExpress.XtraCharts.PointSeriesLabel();
            DevExpress.XtraCharts.LineSeriesView lineSeriesView1 = new DevExpress.XtraCharts.LineSeriesView();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(OLAPMainDlg));
            this.panel3 = new System.Windows.Forms.Panel();
            this.ultraGroupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbShowChartLegend = new System.Windows.Forms.CheckBox();
            this.cbShowGrandTotals = new System.Windows.Forms.CheckBox();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.bnApply = new Infragistics.Win.Misc.UltraButton();
            this.bnPrintSaveData = new Infragistics.Win.Misc.UltraButton();
            this.bnClose = new Infragistics.Win.Misc.UltraButton();
            this.UltraGroupBox6 = new Infragistics.Win.Misc.UltraGroupBox();
            this.unePreviousNumber = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.UltraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.UltraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.dtpStartTime = new System.Windows.Forms.DateTimePicker();
            this.rbCustomRange = new System.Windows.Forms.RadioButton();
            this.dtpEndDate = new System.Windows.Forms.DateTimePicker();
            this.comboPrevious = new System.Windows.Forms.ComboBox();
            this.dtpEndTime = new System.Windows.Forms.DateTimePicker();
            this.rbPrevious = new System.Windows.Forms.RadioButton();
            this.dtpStartDate = new System.Windows.Forms.DateTimePicker();
            this.UltraGroupBox5 = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbAllComputers = new System.Windows.Forms.CheckBox();
            this.cbLocalComputer = new System.Windows.Forms.CheckBox();
            this.cbRemoteComputer = new System.Windows.Forms.CheckBox();
            this.bnSelectComputers = new Infragistics.Win.Misc.UltraButton();
            this.pgcFileData = new DevExpress.XtraPivotGrid.PivotGridControl();
            this.uegbInstructions = new Infragistics.Win.Misc.UltraExpandableGroupBox();
            this.ultraExpandableGroupBoxPanel1 = new Infragistics.Win.Misc.UltraExpandableGroupBoxPanel();
            this.ultraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.chartControl1 = new DevExpress.XtraCharts.ChartControl();
            this.toolTipController1 = new DevExpress.Utils.ToolTipController(this.components);
            this.bnPrintSaveChart = new Infragistics.Win.Misc.UltraButton();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).BeginInit();
            this.ultraGroupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.UltraGroupBox6)).BeginInit();
            this.UltraGroupBox6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.unePreviousNumber)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.UltraGroupBox5)).BeginInit();
            this.UltraGroupBox5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pgcFileData)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uegbInstructions)).BeginInit();
            this.uegbInstructions.SuspendLayout();
            this.ultraExpandableGroupBoxPanel1.SuspendLayout();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chartControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(xyDiagram1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(pointSeriesLabel1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(lineSeriesView1)).BeginInit();
            this.SuspendLayout();
            // 
            // panel3
            // 
            this.panel3.Controls.Add(this.ultraGroupBox2);
            this.panel3.Controls.Add(this.ultraGroupBox1);
            this.panel3.Controls.Add(this.UltraGroupBox6);
            this.panel3.Controls.Add(this.UltraGroupBox5);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel3.Location = new System.Drawing.Point(0, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(1032, 73);
            this.panel3.TabIndex = 4;
            // 
            // ultraGroupBox2
            // 
            this.ultraGroupBox2.Controls.Add(this.cbShowChartLegend);
            this.ultraGroupBox2.Controls.Add(this.cbShowGrandTotals);
            this.ultraGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraGroupBox2.Location = new System.Drawing.Point(692, 0);
            this.ultraGroupBox2.Name = "ultraGroupBox2";
            this.ultraGroupBox2.Size = new System.Drawing.Size(151, 73);
            this.ultraGroupBox2.TabIndex = 2;
            this.ultraGroupBox2.Text = "Chart options";
            this.ultraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007;
            // 
            // cbShowChartLegend
            // 
            this.cbShowChartLegend.AutoSize = true;
            this.cbShowChartLegend.BackColor = System.Drawing.Color.Transparent;
            this.cbShowChartLegend.Location = new System.Drawing.Point(6, 42);
            this.cbShowChartLegend.Name = "cbShowChartLegend";
            this.cbShowChartLegend.Size = new System.Drawing.Size(115, 17);
            this.cbShowChartLegend.TabIndex = 1;
            this.cbShowChartLegend.Text = "Show chart legend";
            this.cbShowChartLegend.UseVisualStyleBackColor = false;
            this.cbShowChartLegend.CheckedChanged += new System.EventHandler(this.cbShowChartLegend_CheckedChanged);
            // 
            // cbShowGrandTotals
            // 
            this.cbShowGrandTotals.AutoSize = true;
            this.cbShowGrandTotals.BackColor = System.Drawing.Color.Transparent;
            this.cbShowGrandTotals.Location = new System.Drawing.Point(7, 19);
            this.cbShowGrandTotals.Name = "cbShowGrandTotals";
            this.cbShowGrandTotals.Size = new System.Drawing.Size(111, 17);
            this.cbShowGrandTotals.TabIndex = 0;
            this.cbShowGrandTotals.Text = "Show grand totals";
            this.cbShowGrandTotals.UseVisualStyleBackColor = false;
            this.cbShowGrandTotals.CheckedChanged += new System.EventHandler(this.cbShowGrandTotals_CheckedChanged);
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.bnPrintSaveChart);
            this.ultraGroupBox1.Controls.Add(this.bnApply);
            this.ultraGroupBox1.Controls.Add(this.bnPrintSaveData);
            this.ultraGroupBox1.Controls.Add(this.bnClose);
            this.ultraGroupBox1.Dock = System.Windows.Forms.DockStyle.Right;
            this.ultraGroupBox1.Location = new System.Drawing.Point(843, 0);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Size = new System.Drawing.Size(189, 73);
            this.ultraGroupBox1.TabIndex = 3;
            this.ultraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007;
            // 
            // bnApply
            // 
            this.bnApply.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.Image = resources.GetObject("appearance1.Image");
            this.bnApply.Appearance = appearance1;
            this.bnApply.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnApply.Location = new System.Drawing.Point(96, 6);
            this.bnApply.Name = "bnApply";
            this.bnApply.Size = new System.Drawing.Size(84, 27);
            this.bnApply.TabIndex = 3;
            this.bnApply.Text = "Apply";
            this.bnApply.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnApply.Click += new System.EventHandler(this.bnApply_Click);
            // 
            // bnPrintSaveData
            // 
            this.bnPrintSaveData.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.Image = resources.GetObject("appearance3.Image");
            this.bnPrintSaveData.Appearance = appearance3;
            this.bnPrintSaveData.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnPrintSaveData.Location = new System.Drawing.Point(6, 7);
            this.bnPrintSaveData.Name = "bnPrintSaveData";
            this.bnPrintSaveData.Size = new System.Drawing.Size(84, 27);
            this.bnPrintSaveData.TabIndex = 2;
            this.bnPrintSaveData.Text = "Print/Save";
            this.bnPrintSaveData.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnPrintSaveData.Click += new System.EventHandler(this.bnPrintSave_Click);
            // 
            // bnClose
            // 
            this.bnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.Image = global::FileSureCSharp.Properties.Resources.Close16x16;
            this.bnClose.Appearance = appearance2;
            this.bnClose.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnClose.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnClose.Location = new System.Drawing.Point(96, 40);
            this.bnClose.Name = "bnClose";
            this.bnClose.Size = new System.Drawing.Size(84, 27);
            this.bnClose.TabIndex = 4;
            this.bnClose.Text = "Close";
            this.bnClose.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // UltraGroupBox6
            // 
            this.UltraGroupBox6.Controls.Add(this.unePreviousNumber);
            this.UltraGroupBox6.Controls.Add(this.UltraLabel3);
            this.UltraGroupBox6.Controls.Add(this.UltraLabel2);
            this.UltraGroupBox6.Controls.Add(this.dtpStartTime);
            this.UltraGroupBox6.Controls.Add(this.rbCustomRange);
            this.UltraGroupBox6.Controls.Add(this.dtpEndDate);
            this.UltraGroupBox6.Controls.Add(this.comboPrevious);
            this.UltraGroupBox6.Controls.Add(this.dtpEndTime);
            this.UltraGroupBox6.Controls.Add(this.rbPrevious);
            this.UltraGroupBox6.Controls.Add(this.dtpStartDate);
            this.UltraGroupBox6.Dock = System.Windows.Forms.DockStyle.Left;
            this.UltraGroupBox6.Location = new System.Drawing.Point(258, 0);
            this.UltraGroupBox6.Name = "UltraGroupBox6";
            this.UltraGroupBox6.Size = new System.Drawing.Size(434, 73);
            this.UltraGroupBox6.TabIndex = 1;
            this.UltraGroupBox6.Text = "Date Range";
            this.UltraGroupBox6.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007;
            // 
            // unePreviousNumber
            // 
            this.unePreviousNumber.Location = new System.Drawing.Point(26, 40);
            this.unePreviousNumber.MinValue = 1;
            this.unePreviousNumber.Name = "unePreviousNumber";
            this.unePreviousNumber.PromptChar = ' ';
            this.unePreviousNumber.Size = new System.Drawing.Size(44, 21);
            this.unePreviousNumber.TabIndex = 1;
            this.unePreviousNumber.Value = 1;
            // 
            // UltraLabel3
            // 
            appearance4.BackColor = System.Drawing.Color.Transparent;
            this.UltraLabel3.Appearance = appearance4;
            this.UltraLabel3.AutoSize = true;
            this.UltraLabel3.Location = new System.Drawing.Point(214, 43);
            this.UltraLabel3.Name = "UltraLabel3";
            this.UltraLabel3.Size = new System.Drawing.Size(17, 14);
            this.UltraLabel3.TabIndex = 25;
            this.UltraLabel3.Text = "To";
            // 
            // UltraLabel2
            // 
            appearance5.BackColor = System.Drawing.Color.Transparent;
            this.UltraLabel2.Appearance = appearance5;
            this.UltraLabel2.AutoSize = true;
            this.UltraLabel2.Location = new System.Drawing.Point(200, 19);
            this.UltraLabel2.Name = "UltraLabel2";
            this.UltraLabel2.Size = new System.Drawing.Size(31, 14);
            this.UltraLabel2.TabIndex = 24;
            this.UltraLabel2.Text = "From";
            // 
            // dtpStartTime
            // 
            this.dtpStartTime.CausesValidation = false;
            this.dtpStartTime.Checked = false;
            this.dtpStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time;
            this.dtpStartTime.Location = new System.Drawing.Point(330, 16);
            this.dtpStartTime.Name = "dtpStartTime";
            this.dtpStartTime.ShowUpDown = true;
            this.dtpStartTime.Size = new System.Drawing.Size(96, 20);
            this.dtpStartTime.TabIndex = 5;
            // 
            // rbCustomRange
            // 
            this.rbCustomRange.AutoSize = true;
            this.rbCustomRange.BackColor = System.Drawing.Color.Transparent;
            this.rbCustomRange.Location = new System.Drawing.Point(140, 18);
            this.rbCustomRange.Name = "rbCustomRange";
            this.rbCustomRange.Size = new System.Drawing.Size(60, 17);
            this.rbCustomRange.TabIndex = 3;
            this.rbCustomRange.Text = "Custom";
            this.rbCustomRange.UseVisualStyleBackColor = false;
            this.rbCustomRange.CheckedChanged += new System.EventHandler(this.rbCustomRange_CheckedChanged);
            // 
            // dtpEndDate
            // 
            this.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpEndDate.Location = new System.Drawing.Point(234, 40);
            this.dtpEndDate.Name = "dtpEndDate";
            this.dtpEndDate.Size = new System.Drawing.Size(96, 20);
            this.dtpEndDate.TabIndex = 6;
            // 
            // comboPrevious
            // 
            this.comboPrevious.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboPrevious.Items.AddRange(new object[] {
            "hour(s)",
            "day(s)",
            "week(s)",
            "month(s)",
            "year(s)"});
            this.comboPrevious.Location = new System.Drawing.Point(76, 40);
            this.comboPrevious.Name = "comboPrevious";
            this.comboPrevious.Size = new System.Drawing.Size(64, 21);
            this.comboPrevious.TabIndex = 2;
            // 
            // dtpEndTime
            // 
            this.dtpEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time;
            this.dtpEndTime.Location = new System.Drawing.Point(330, 40);
            this.dtpEndTime.Name = "dtpEndTime";
            this.dtpEndTime.ShowUpDown = true;
            this.dtpEndTime.Size = new System.Drawing.Size(96, 20);
            this.dtpEndTime.TabIndex = 7;
            // 
            // rbPrevious
            // 
            this.rbPrevious.BackColor = System.Drawing.Color.Transparent;
            this.rbPrevious.Checked = true;
            this.rbPrevious.Location = new System.Drawing.Point(22, 18);
            this.rbPrevious.Name = "rbPrevious";
            this.rbPrevious.Size = new System.Drawing.Size(72, 16);
            this.rbPrevious.TabIndex = 0;
            this.rbPrevious.TabStop = true;
            this.rbPrevious.Text = "Previous";
            this.rbPrevious.UseVisualStyleBackColor = false;
            this.rbPrevious.CheckedChanged += new System.EventHandler(this.rbPrevious_CheckedChanged);
            // 
            // dtpStartDate
            // 
            this.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtpStartDate.Location = new System.Drawing.Point(234, 16);
            this.dtpStartDate.Name = "dtpStartDate";
            this.dtpStartDate.Size = new System.Drawing.Size(96, 20);
            this.dtpStartDate.TabIndex = 4;
            // 
            // UltraGroupBox5
            // 
            this.UltraGroupBox5.Controls.Add(this.cbAllComputers);
            this.UltraGroupBox5.Controls.Add(this.cbLocalComputer);
            this.UltraGroupBox5.Controls.Add(this.cbRemoteComputer);
            this.UltraGroupBox5.Controls.Add(this.bnSelectComputers);
            this.UltraGroupBox5.Dock = System.Windows.Forms.DockStyle.Left;
            this.UltraGroupBox5.Location = new System.Drawing.Point(0, 0);
            this.UltraGroupBox5.Name = "UltraGroupBox5";
            this.UltraGroupBox5.Size = new System.Drawing.Size(258, 73);
            this.UltraGroupBox5.TabIndex = 0;
            this.UltraGroupBox5.Text = "Log Source";
            this.UltraGroupBox5.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007;
            // 
            // cbAllComputers
            // 
            this.cbAllComputers.AutoSize = true;
            this.cbAllComputers.BackColor = System.Drawing.Color.Transparent;
            this.cbAllComputers.Location = new System.Drawing.Point(140, 22);
            this.cbAllComputers.Name = "cbAllComputers";
            this.cbAllComputers.Size = new System.Drawing.Size(89, 17);
            this.cbAllComputers.TabIndex = 7;
            this.cbAllComputers.Text = "All computers";
            this.cbAllComputers.UseVisualStyleBackColor = false;
            this.cbAllComputers.CheckedChanged += new System.EventHandler(this.cbAllComputers_CheckedChanged);
            // 
            // cbLocalComputer
            // 
            this.cbLocalComputer.AutoSize = true;
            this.cbLocalComputer.BackColor = System.Drawing.Color.Transparent;
            this.cbLocalComputer.Checked = true;
            this.cbLocalComputer.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbLocalComputer.Location = new System.Drawing.Point(14, 22);
            this.cbLocalComputer.Name = "cbLocalComputer";
            this.cbLocalComputer.Size = new System.Drawing.Size(99, 17);
            this.cbLocalComputer.TabIndex = 0;
            this.cbLocalComputer.Text = "Local computer";
            this.cbLocalComputer.UseVisualStyleBackColor = false;
            this.cbLocalComputer.CheckedChanged += new System.EventHandler(this.cbLocalComputer_CheckedChanged);
            // 
            // cbRemoteComputer
            // 
            this.cbRemoteComputer.AutoSize = true;
            this.cbRemoteComputer.BackColor = System.Drawing.Color.Transparent;
            this.cbRemoteComputer.Location = new System.Drawing.Point(14, 46);
            this.cbRemoteComputer.Name = "cbRemoteComputer";
            this.cbRemoteComputer.Size = new System.Drawing.Size(115, 17);
            this.cbRemoteComputer.TabIndex = 1;
            this.cbRemoteComputer.Text = "Remote computers";
            this.cbRemoteComputer.UseVisualStyleBackColor = false;
            this.cbRemoteComputer.CheckedChanged += new System.EventHandler(this.cbRemoteComputer_CheckedChanged);
            // 
            // bnSelectComputers
            // 
            this.bnSelectComputers.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnSelectComputers.Location = new System.Drawing.Point(138, 39);
            this.bnSelectComputers.Name = "bnSelectComputers";
            this.bnSelectComputers.Size = new System.Drawing.Size(107, 23);
            this.bnSelectComputers.TabIndex = 2;
            this.bnSelectComputers.Text = "Select computers";
            this.bnSelectComputers.Click += new System.EventHandler(this.bnSelectComputers_Click);
            // 
            // pgcFileData
            // 
            this.pgcFileData.Cursor = System.Windows.Forms.Cursors.Default;
            this.pgcFileData.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pgcFileData.Location = new System.Drawing.Point(0, 0);
            this.pgcFileData.Name = "pgcFileData";
            this.pgcFileData.OptionsChartDataSource.FieldValuesProvideMode = DevExpress.XtraPivotGrid.PivotChartFieldValuesProvideMode.DisplayText;
            this.pgcFileData.OptionsChartDataSource.ProvideDataByColumns = false;
            this.pgcFileData.Size = new System.Drawing.Size(1032, 244);
            this.pgcFileData.TabIndex = 0;
            this.pgcFileData.FieldValueDisplayText += new DevExpress.XtraPivotGrid.PivotFieldDisplayTextEventHandler(this.pgcFileData_FieldValueDisplayText);
            this.pgcFileData.CellDoubleClick += new DevExpress.XtraPivotGrid.PivotCellEventHandler(this.pgcFileData_CellDoubleClick);
            // 
            // uegbInstructions
            // 
            this.uegbInstructions.Controls.Add(this.ultraExpandableGroupBoxPanel1);
            this.uegbInstructions.Dock = System.Windows.Forms.DockStyle.Top;
            this.uegbInstructions.Expanded = false;
            this.uegbInstructions.ExpandedSize = new System.Drawing.Size(1032, 94);
            this.uegbInstructions.Location = new System.Drawing.Point(0, 73);
            this.uegbInstructions.Name = "uegbInstructions";
            this.uegbInstructions.Size = new System.Drawing.Size(1032, 21);
            this.uegbInstructions.TabIndex = 5;
            this.uegbInstructions.Text = "How to use the Research system";
            // 
            // ultraExpandableGroupBoxPanel1
            // 
            this.ultraExpandableGroupBoxPanel1.Controls.Add(this.ultraLabel6);
            this.ultraExpandableGroupBoxPanel1.Controls.Add(this.ultraLabel5);
            this.ultraExpandableGroupBoxPanel1.Controls.Add(this.ultraLabel4);
            this.ultraExpandableGroupBoxPanel1.Controls.Add(this.ultraLabel1);
            this.ultraExpandableGroupBoxPanel1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraExpandableGroupBoxPanel1.Name = "ultraExpandableGroupBoxPanel1";
            this.ultraExpandableGroupBoxPanel1.Size = new System.Drawing.Size(200, 100);
            this.ultraExpandableGroupBoxPanel1.TabIndex = 0;
            this.ultraExpandableGroupBoxPanel1.Visible = false;
            // 
            // ultraLabel6
            // 
            this.ultraLabel6.AutoSize = true;
            this.ultraLabel6.Location = new System.Drawing.Point(37, 54);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(692, 14);
            this.ultraLabel6.TabIndex = 3;
            this.ultraLabel6.Text = "Step 3: Double-click on any cell for level two data.  Double click on any entries in the level two data screen for details of a particular event.";
            // 
            // ultraLabel5
            // 
            this.ultraLabel5.AutoSize = true;
            this.ultraLabel5.Location = new System.Drawing.Point(37, 37);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(477, 14);
            this.ultraLabel5.TabIndex = 2;
            this.ultraLabel5.Text = "Step 2: Drag and drop different research criteria into the rows and columns to explore the data. ";
            // 
            // ultraLabel4
            // 
            this.ultraLabel4.AutoSize = true;
            this.ultraLabel4.Location = new System.Drawing.Point(51, 20);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(344, 14);
            this.ultraLabel4.TabIndex = 1;
            this.ultraLabel4.Text = "The grid below shows the count of file and folder access operations.";
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.AutoSize = true;
            this.ultraLabel1.Location = new System.Drawing.Point(37, 4);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(528, 14);
            this.ultraLabel1.TabIndex = 0;
            this.ultraLabel1.Text = "Step 1: Designate the source and data range of the data you would like to research, and then click Apply.  ";
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Location = new System.Drawing.Point(0, 94);
            this.splitContainer1.Name = "splitContainer1";
            this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.pgcFileData);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.chartControl1);
            this.splitContainer1.Size = new System.Drawing.Size(1032, 488);
            this.splitContainer1.SplitterDistance = 244;
            this.splitContainer1.TabIndex = 6;
            // 
            // chartControl1
            // 
            this.chartControl1.DataSource = this.pgcFileData;
            xyDiagram1.AxisX.Label.Staggered = true;
            xyDiagram1.AxisX.Range.ScrollingRange.SideMarginsEnabled = true;
            xyDiagram1.AxisX.Range.SideMarginsEnabled = true;
            xyDiagram1.AxisX.VisibleInPanesSerializable = "-1";
            xyDiagram1.AxisY.Range.ScrollingRange.SideMarginsEnabled = true;
            xyDiagram1.AxisY.Range.SideMarginsEnabled = true;
            xyDiagram1.AxisY.VisibleInPanesSerializable = "-1";
            this.chartControl1.Diagram = xyDiagram1;
            this.chartControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.chartControl1.Legend.MaxHorizontalPercentage = 30D;
            this.chartControl1.Location = new System.Drawing.Point(0, 0);
            this.chartControl1.Name = "chartControl1";
            this.chartControl1.SeriesDataMember = "Series";
            this.chartControl1.SeriesSerializable = new DevExpress.XtraCharts.Series[0];
            this.chartControl1.SeriesTemplate.ArgumentDataMember = "Arguments";
            pointSeriesLabel1.LineVisible = true;
            pointSeriesLabel1.ResolveOverlappingMode = DevExpress.XtraCharts.ResolveOverlappingMode.Default;
            this.chartControl1.SeriesTemplate.Label = pointSeriesLabel1;
            this.chartControl1.SeriesTemplate.ValueDataMembersSerializable = "Values";
            this.chartControl1.SeriesTemplate.View = lineSeriesView1;
            this.chartControl1.Size = new System.Drawing.Size(1032, 240);
            this.chartControl1.TabIndex = 0;
            this.chartControl1.ObjectHotTracked += new DevExpress.XtraCharts.HotTrackEventHandler(this.chartControl1_ObjectHotTracked);
            // 
            // bnPrintSaveChart
            // 
            this.bnPrintSaveChart.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance66.Image = resources.GetObject("Appearance66.Image");
            this.bnPrintSaveChart.Appearance = appearance66;
            this.bnPrintSaveChart.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnPrintSaveChart.Location = new System.Drawing.Point(6, 39);
            this.bnPrintSaveChart.Name = "bnPrintSaveChart";
            this.bnPrintSaveChart.Size = new System.Drawing.Size(84, 27);
            this.bnPrintSaveChart.TabIndex = 5;
            this.bnPrintSaveChart.Text = "Print/Save";
            this.bnPrintSaveChart.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnPrintSaveChart.Click += new System.EventHandler(this.bnPrintSaveChart_Click);
            // 
            // OLAPMainDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1032, 582);
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.uegbInstructions);
            this.Controls.Add(this.panel3);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(1048, 618);
            this.Name = "OLAPMainDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Research - Level 1";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.OLAPMainDlg_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.OLAPMainDlg_FormClosed);
            this.Load += new System.EventHandler(this.OLAPMainDlg_Load);
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).EndInit();
            this.ultraGroupBox2.ResumeLayout(false);
            this.ultraGroupBox2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.UltraGroupBox6)).EndInit();
            this.UltraGroupBox6.ResumeLayout(false);
            this.UltraGroupBox6.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.unePreviousNumber)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.UltraGroupBox5)).EndInit();
            this.UltraGroupBox5.ResumeLayout(false);
            this.UltraGroupBox5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pgcFileData)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uegbInstructions)).EndInit();
            this.uegbInstructions.ResumeLayout(false);
            this.ultraExpandableGroupBoxPanel1.ResumeLayout(false);
            this.ultraExpandableGroupBoxPanel1.PerformLayout();
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(xyDiagram1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(pointSeriesLabel1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(lineSeriesView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chartControl1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
