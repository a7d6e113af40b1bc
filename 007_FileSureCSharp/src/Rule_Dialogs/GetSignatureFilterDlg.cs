using System;
using System.Windows.Forms;
using Utility;

namespace FileSureCSharp.Rule_Dialogs
{
    /// <summary>A signature filter of a rule: its name, the signature (the bytes a file holds) and whether it includes or excludes.</summary>
    public partial class GetSignatureFilterDlg : Form
    {
        public string m_name;
        public string m_signature;
        public bool m_isInclude;

        public GetSignatureFilterDlg(string name, string signature, bool isInclude)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_name = name;
                m_signature = signature;
                m_isInclude = isInclude;
                InitializeComponent();
                tbName.Text = name;
                tbSignature.Text = signature;
                rbInclude.Checked = isInclude;
                rbExclude.Checked = !isInclude;
                HandleGreyItems();
            }
        }

        private void HandleGreyItems()
        {
            bnOK.Enabled = tbName.Text.Trim().Length > 0 && tbSignature.Text.Trim().Length > 0;
        }

        private void Field_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            m_name = tbName.Text.Trim();
            m_signature = tbSignature.Text.Trim();
            m_isInclude = rbInclude.Checked;
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
