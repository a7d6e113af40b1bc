using System;
using System.Drawing;
using System.Windows.Forms;
using FileSureCommon;
using Utility;

namespace FileSureCSharp.Report_dialogs
{
    /// <summary>Picks one of the scheduled report jobs; on OK it is in m_selectedJob.</summary>
    public class SelectScheduleReportDlg : Form
    {
        public FileSureJob m_selectedJob;

        private ListBox lbJobs;
        private Button bnOK;
        private Button bnCancel;

        public SelectScheduleReportDlg()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
                foreach (FileSureJob job in ScheduleReportsDlg.LoadJobs())
                    lbJobs.Items.Add(new JobItem(job));
                HandleGreyItems();
            }
        }

        /// <summary>A job shown by its name.</summary>
        internal class JobItem
        {
            public readonly FileSureJob m_job;

            public JobItem(FileSureJob job)
            {
                m_job = job;
            }

            public override string ToString()
            {
                return m_job.m_jobName;
            }
        }

        private void HandleGreyItems()
        {
            bnOK.Enabled = lbJobs.SelectedItem != null;
        }

        private void lbJobs_SelectedIndexChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            m_selectedJob = (lbJobs.SelectedItem as JobItem)?.m_job;
        }

        private void InitializeComponent()
        {
            this.lbJobs = new ListBox();
            this.bnOK = new Button();
            this.bnCancel = new Button();
            this.SuspendLayout();
            this.lbJobs.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.lbJobs.IntegralHeight = false;
            this.lbJobs.Location = new Point(12, 12);
            this.lbJobs.Size = new Size(360, 200);
            this.lbJobs.Name = "lbJobs";
            this.lbJobs.SelectedIndexChanged += new EventHandler(this.lbJobs_SelectedIndexChanged);
            this.lbJobs.DoubleClick += (sender, e) => { if (bnOK.Enabled) bnOK.PerformClick(); };
            this.bnOK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.bnOK.DialogResult = DialogResult.OK;
            this.bnOK.Location = new Point(216, 222);
            this.bnOK.Size = new Size(75, 23);
            this.bnOK.Name = "bnOK";
            this.bnOK.Text = "OK";
            this.bnOK.Click += new EventHandler(this.bnOK_Click);
            this.bnCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.bnCancel.DialogResult = DialogResult.Cancel;
            this.bnCancel.Location = new Point(297, 222);
            this.bnCancel.Size = new Size(75, 23);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Text = "Cancel";
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(384, 257);
            this.Controls.AddRange(new Control[] { this.lbJobs, this.bnOK, this.bnCancel });
            this.Name = "SelectScheduleReportDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Load from Scheduled Job";
            this.ResumeLayout(false);
        }
    }
}
