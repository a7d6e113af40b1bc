using System;
using System.Drawing;
using System.Windows.Forms;

namespace Utility
{
    /// <summary>A small modeless window that tells the user what is going on while a long call runs.</summary>
    public class StatusWnd : Form
    {
        private readonly Label m_status;

        public StatusWnd()
        {
            m_status = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter, Text = "Please wait." };
            Controls.Add(m_status);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ControlBox = false;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterScreen;
            ClientSize = new Size(320, 70);
            Text = "Working";
            TopMost = true;
        }

        /// <summary>Shows the text at once, also while the caller keeps the UI thread busy.</summary>
        public void SetStatusText(string text)
        {
            m_status.Text = text;
            m_status.Refresh();
        }
    }
}
