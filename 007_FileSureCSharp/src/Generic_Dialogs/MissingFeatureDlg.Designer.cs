using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    partial class MissingFeatureDlg
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.lbTitle = new Label { Location = new Point(12, 12), Size = new Size(400, 20), Name = "lbTitle", Font = new Font(SystemFonts.DefaultFont, FontStyle.Bold) };
            this.tbInfo = new TextBox { Location = new Point(12, 38), Size = new Size(400, 120), Name = "tbInfo", TabIndex = 0, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical };
            this.bnOrder = new Button { Location = new Point(252, 168), Size = new Size(78, 27), Name = "bnOrder", TabIndex = 1, Text = "Order..." };
            this.bnClose = new Button { Location = new Point(334, 168), Size = new Size(78, 27), Name = "bnClose", TabIndex = 2, Text = "Close", DialogResult = DialogResult.Cancel };
            this.SuspendLayout();
            this.bnOrder.Click += new System.EventHandler(this.bnOrder_Click);
            this.Controls.AddRange(new Control[] { this.lbTitle, this.tbInfo, this.bnOrder, this.bnClose });
            // 
            // MissingFeatureDlg
            // 
            this.AcceptButton = this.bnClose;
            this.CancelButton = this.bnClose;
            this.ClientSize = new Size(424, 207);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "MissingFeatureDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Upgrade Required";
            this.ResumeLayout(false);
        }

        #endregion

        private Label lbTitle;
        private TextBox tbInfo;
        private Button bnOrder;
        private Button bnClose;
    }
}
