// Stand-in for LogicNP.CryptoLicensing.EvaluationInfoDialog: tells how much of the evaluation is left.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace LogicNP.CryptoLicensing
{
    public class EvaluationInfoDialog : Form
    {
        private readonly CryptoLicense m_license;
        private readonly Label m_info;

        public EvaluationInfoDialog(CryptoLicense license)
        {
            m_license = license;
            m_info = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter };
            var close = new Button { Text = "Close", DialogResult = DialogResult.Cancel, Dock = DockStyle.Bottom };
            Controls.Add(m_info);
            Controls.Add(close);
            CancelButton = close;
            ClientSize = new Size(360, 120);
            StartPosition = FormStartPosition.CenterScreen;
            Load += (sender, e) =>
            {
                Text = ProductName;
                m_info.Text = string.Format("{0} of {1} evaluation days remaining.", m_license.RemainingUsageDays, m_license.MaxUsageDays);
            };
        }

        public new string ProductName { get; set; } = "";
        public string PurchaseURL { get; set; } = "";
        public bool ShowOfflineActivationButton { get; set; }
    }
}
