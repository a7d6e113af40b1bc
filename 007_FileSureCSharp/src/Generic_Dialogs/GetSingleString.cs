using System;
using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>
    /// Asks for one line of text. m_editText holds the initial text until OK stores what was typed.
    /// </summary>
    public class GetSingleString : Form
    {
        public string m_editText;

        private Label lblPrompt;
        private TextBox tbText;
        private Button bnOK;
        private Button bnCancel;

        public GetSingleString(string title, string prompt, string initial)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                m_editText = initial ?? "";
                InitializeComponent();
                Text = title;
                lblPrompt.Text = prompt;
                tbText.Text = m_editText;
            }
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            m_editText = tbText.Text;
        }

        private void InitializeComponent()
        {
            this.lblPrompt = new Label();
            this.tbText = new TextBox();
            this.bnOK = new Button();
            this.bnCancel = new Button();
            this.SuspendLayout();
            this.lblPrompt.AutoSize = false;
            this.lblPrompt.Location = new Point(12, 9);
            this.lblPrompt.Size = new Size(360, 32);
            this.lblPrompt.Name = "lblPrompt";
            this.tbText.Location = new Point(12, 44);
            this.tbText.Size = new Size(360, 20);
            this.tbText.Name = "tbText";
            this.tbText.TabIndex = 0;
            this.bnOK.DialogResult = DialogResult.OK;
            this.bnOK.Location = new Point(216, 76);
            this.bnOK.Size = new Size(75, 23);
            this.bnOK.Name = "bnOK";
            this.bnOK.TabIndex = 1;
            this.bnOK.Text = "OK";
            this.bnOK.Click += new EventHandler(this.bnOK_Click);
            this.bnCancel.DialogResult = DialogResult.Cancel;
            this.bnCancel.Location = new Point(297, 76);
            this.bnCancel.Size = new Size(75, 23);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.TabIndex = 2;
            this.bnCancel.Text = "Cancel";
            this.AcceptButton = this.bnOK;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(384, 110);
            this.Controls.Add(this.lblPrompt);
            this.Controls.Add(this.tbText);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.bnCancel);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "GetSingleString";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
