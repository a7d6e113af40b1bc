using System;
using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>
    /// Shows or asks for several lines of text. m_editText holds the initial text until OK stores
    /// what is in the box; OK needs some text unless m_bAlllowBlanks is set.
    /// </summary>
    public class GetMultilineString : Form
    {
        public string m_editText;
        public bool m_bAlllowBlanks;

        private Label lblPrompt;
        private TextBox tbText;
        private Button bnOK;
        private Button bnCancel;

        public GetMultilineString(string title, string prompt, string text)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                m_editText = text ?? "";
                InitializeComponent();
                Text = title;
                lblPrompt.Text = prompt;
                tbText.Text = m_editText;
            }
        }

        private void HandleGreyItems()
        {
            bnOK.Enabled = m_bAlllowBlanks || tbText.Text.Trim().Length > 0;
        }

        private void GetMultilineString_Load(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void tbText_TextChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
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
            this.lblPrompt.Location = new Point(12, 9);
            this.lblPrompt.Size = new Size(460, 20);
            this.lblPrompt.Name = "lblPrompt";
            this.tbText.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.tbText.Location = new Point(12, 32);
            this.tbText.Multiline = true;
            this.tbText.AcceptsReturn = true;
            this.tbText.ScrollBars = ScrollBars.Both;
            this.tbText.Size = new Size(460, 200);
            this.tbText.Name = "tbText";
            this.tbText.TabIndex = 0;
            this.tbText.TextChanged += new EventHandler(this.tbText_TextChanged);
            this.bnOK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.bnOK.DialogResult = DialogResult.OK;
            this.bnOK.Location = new Point(316, 240);
            this.bnOK.Size = new Size(75, 23);
            this.bnOK.Name = "bnOK";
            this.bnOK.TabIndex = 1;
            this.bnOK.Text = "OK";
            this.bnOK.Click += new EventHandler(this.bnOK_Click);
            this.bnCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.bnCancel.DialogResult = DialogResult.Cancel;
            this.bnCancel.Location = new Point(397, 240);
            this.bnCancel.Size = new Size(75, 23);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.TabIndex = 2;
            this.bnCancel.Text = "Cancel";
            this.CancelButton = this.bnCancel;
            this.ClientSize = new Size(484, 275);
            this.Controls.Add(this.lblPrompt);
            this.Controls.Add(this.tbText);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.bnCancel);
            this.MinimizeBox = false;
            this.Name = "GetMultilineString";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Load += new EventHandler(this.GetMultilineString_Load);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
