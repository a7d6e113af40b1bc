using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using FileSureCommon;
using FileSureInterface;
using Utility;

namespace FileSureCSharp.Report_dialogs
{
    /// <summary>
    /// Lists the scheduled report jobs (the job files of the jobs folder) and adds, edits and deletes
    /// them; each change is saved to its file at once.
    /// </summary>
    public class ScheduleReportsDlg : Form
    {
        private IFileSureService m_fileSureService;

        private ListBox lbJobs;
        private Button bnNew;
        private Button bnEdit;
        private Button bnDelete;
        private Button bnClose;

        public ScheduleReportsDlg(IFileSureService service)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_fileSureService = service;
                InitializeComponent();
            }
        }

        /// <summary>The jobs of the jobs folder (FileSureJobSet.GetJobs), by name.</summary>
        public static List<FileSureJob> LoadJobs()
        {
            List<FileSureJob> jobs = new FileSureJobSet().GetJobs();
            jobs.Sort((a, b) => string.Compare(a.m_jobName, b.m_jobName, StringComparison.OrdinalIgnoreCase));
            return jobs;
        }

        private void LoadJobList()
        {
            lbJobs.Items.Clear();
            foreach (FileSureJob job in LoadJobs())
                lbJobs.Items.Add(new SelectScheduleReportDlg.JobItem(job));
            HandleGreyItems();
        }

        private void HandleGreyItems()
        {
            bnEdit.Enabled = lbJobs.SelectedItem != null;
            bnDelete.Enabled = lbJobs.SelectedItem != null;
        }

        private void ScheduleReportsDlg_Load(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                LoadJobList();
            }
        }

        private void EditJob(FileSureJob job)
        {
            EditJobDlg dlg = new EditJobDlg(ref job, m_fileSureService);
            if (dlg.ShowDialog() == DialogResult.OK)
            {
                if (job.m_jobPath.Length == 0)
                {
                    job.Save(FileSureConfiguration.GenerateJobFileName());
                    m_fileSureService.WriteEventInfo(string.Format("{0} created the Job: {1}", UsefulFunctions.FullUserName(), job.m_jobName));
                }
                else
                {
                    job.Save();
                }
                LoadJobList();
            }
        }

        private void bnNew_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                EditJob(new FileSureJob());
            }
        }

        private void bnEdit_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                if (lbJobs.SelectedItem is SelectScheduleReportDlg.JobItem item)
                    EditJob(item.m_job);
            }
        }

        private void bnDelete_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                if (lbJobs.SelectedItem is SelectScheduleReportDlg.JobItem item
                    && MessageBox.Show("Delete the job \"" + item.m_job.m_jobName + "\"?", "Scheduled reports", MessageBoxButtons.YesNo) == DialogResult.Yes)
                {
                    File.Delete(item.m_job.m_jobPath);
                    LoadJobList();
                }
            }
        }

        private void InitializeComponent()
        {
            this.lbJobs = new ListBox();
            this.bnNew = new Button();
            this.bnEdit = new Button();
            this.bnDelete = new Button();
            this.bnClose = new Button();
            this.SuspendLayout();
            this.lbJobs.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.lbJobs.IntegralHeight = false;
            this.lbJobs.Location = new Point(12, 12);
            this.lbJobs.Size = new Size(360, 240);
            this.lbJobs.Name = "lbJobs";
            this.lbJobs.SelectedIndexChanged += (sender, e) => HandleGreyItems();
            this.lbJobs.DoubleClick += new EventHandler(this.bnEdit_Click);
            Button[] buttons = { this.bnNew, this.bnEdit, this.bnDelete, this.bnClose };
            string[] texts = { "New...", "Edit...", "Delete", "Close" };
            for (int i = 0; i < buttons.Length; i++)
            {
                buttons[i].Anchor = AnchorStyles.Top | AnchorStyles.Right;
                buttons[i].Location = new Point(384, 12 + i * 30);
                buttons[i].Size = new Size(88, 23);
                buttons[i].Text = texts[i];
            }
            this.bnNew.Name = "bnNew";
            this.bnNew.Click += new EventHandler(this.bnNew_Click);
            this.bnEdit.Name = "bnEdit";
            this.bnEdit.Click += new EventHandler(this.bnEdit_Click);
            this.bnDelete.Name = "bnDelete";
            this.bnDelete.Click += new EventHandler(this.bnDelete_Click);
            this.bnClose.Name = "bnClose";
            this.bnClose.DialogResult = DialogResult.OK;
            this.CancelButton = this.bnClose;
            this.ClientSize = new Size(484, 264);
            this.Controls.Add(this.lbJobs);
            this.Controls.AddRange(buttons);
            this.Name = "ScheduleReportsDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Scheduled reports";
            this.Load += new EventHandler(this.ScheduleReportsDlg_Load);
            this.ResumeLayout(false);
        }
    }
}
