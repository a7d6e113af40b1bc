using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Utility;

namespace FileSureCSharp.Endpoint_management
{
    /// <summary>The rules configured on a workstation, as the service read them from it.</summary>
    public partial class ViewWorkstationConfigurationDlg : Form
    {
        private List<string> m_rules;

        public ViewWorkstationConfigurationDlg(string machine, List<string> rules)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_rules = rules;
                InitializeComponent();
                Text = "Rules on " + machine;
                foreach (string rule in rules)
                    lbRules.Items.Add(rule);
            }
        }

        public int RuleCount
        {
            get { return m_rules.Count; }
        }
    }
}
