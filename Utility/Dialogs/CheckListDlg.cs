using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Utility.Dialogs
{
    /// <summary>Picks some items of a list: the items checked on OK are in m_checkedItems.</summary>
    public class CheckListDlg : Form
    {
        public string m_title = "";
        public List<string> m_checkedItems;

        private readonly List<string> m_items;
        private readonly CheckedListBox m_list;

        public CheckListDlg(List<string> items, List<string> checkedItems)
        {
            m_items = items ?? new List<string>();
            m_checkedItems = checkedItems ?? new List<string>();

            m_list = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true, IntegralHeight = false };
            var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Anchor = AnchorStyles.Right | AnchorStyles.Bottom };
            var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Anchor = AnchorStyles.Right | AnchorStyles.Bottom };
            var buttons = new Panel { Dock = DockStyle.Bottom, Height = 36 };
            cancel.Location = new Point(buttons.Width - 84, 6);
            ok.Location = new Point(buttons.Width - 168, 6);
            buttons.Controls.Add(ok);
            buttons.Controls.Add(cancel);
            ok.Click += ok_Click;
            Controls.Add(m_list);
            Controls.Add(buttons);
            AcceptButton = ok;
            CancelButton = cancel;
            ClientSize = new Size(320, 300);
            StartPosition = FormStartPosition.CenterParent;
            Load += CheckListDlg_Load;
        }

        private void CheckListDlg_Load(object sender, EventArgs e)
        {
            Text = m_title;
            m_list.Items.Clear();
            foreach (string item in m_items)
                m_list.Items.Add(item, m_checkedItems.Exists(c => string.Equals(c, item, StringComparison.OrdinalIgnoreCase)));
        }

        private void ok_Click(object sender, EventArgs e)
        {
            m_checkedItems = new List<string>();
            foreach (object item in m_list.CheckedItems)
                m_checkedItems.Add(item.ToString());
        }
    }
}
