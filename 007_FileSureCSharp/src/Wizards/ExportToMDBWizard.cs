using System;
using System.Collections.Generic;
using System.Windows.Forms;
using FileSureCommon;
using FileSureInterface;
using Log = Utility.RALRAREXLog.Log;

namespace FileSureCSharp.Wizards
{
    /// <summary>
    /// Chooses what to export to an Access database: the recorded file activity of the last days, of
    /// this machine or of it and every managed workstation. DLPExporter writes it.
    /// </summary>
    public partial class ExportToMDBWizard : Form
    {
        public IFileSureService m_iService;
        public DateTime m_startTime;
        public DateTime m_endTime;
        public List<string> m_machines = new List<string>();

        public ExportToMDBWizard(IFileSureService iService)
        {
            using (Log.InfoCall())
            {
                m_iService = iService;
                InitializeComponent();
                rbThisMachine.Checked = true;
            }
        }

        private void bnFinish_Click(object sender, EventArgs e)
        {
            using (Log.InfoCall())
            {
                m_endTime = DateTime.Now;
                m_startTime = m_endTime.AddDays(-(double)nudDays.Value);
                m_machines = new List<string> { Environment.MachineName };
                if (rbAllMachines.Checked)
                    m_machines.AddRange(FileSureConfiguration.EnumSlaveMachines());
                DialogResult = DialogResult.OK;
                Close();
            }
        }
    }
}
