using System;
using System.Windows.Forms;
using Utility;

namespace FileSureCSharp.Rule_Dialogs
{
    /// <summary>A size filter of a rule: files less than (-1), equal to (0) or greater than (+1) a size in bytes, included or excluded.</summary>
    public partial class GetSizeDlg : Form
    {
        public ulong m_fileSize;
        public short m_compareType;
        public bool m_bIsInclude;

        public GetSizeDlg(ulong size, short compareType, bool isInclude)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_fileSize = size;
                m_compareType = compareType;
                m_bIsInclude = isInclude;
                InitializeComponent();
                cbCompare.SelectedIndex = Math.Sign(compareType) + 1;
                nudSize.Value = Math.Min(nudSize.Maximum, size);
                rbInclude.Checked = isInclude;
                rbExclude.Checked = !isInclude;
            }
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            m_fileSize = (ulong)nudSize.Value;
            m_compareType = (short)(cbCompare.SelectedIndex - 1);
            m_bIsInclude = rbInclude.Checked;
            DialogResult = DialogResult.OK;
            Close();
        }
    }
}
