/*
 * A checked-list dialog for choosing which entries of a supplied string list are ticked, with an
 * Add button for typing further computer names or IP addresses. The constructor keeps both lists,
 * the load handler fills the list box from them, and the OK handler rebuilds m_checkedItems from
 * the ticked boxes. A caller reads m_checkedItems after ShowDialog; on Cancel it is still the list
 * passed in.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win;
using FileSureCSharp.Generic_Dialogs;

namespace FileSureCSharp
{
    public partial class FileWallExceptionsDlg : Form
    {
        private List<string> m_items;
        public List<string> m_checkedItems;

        public FileWallExceptionsDlg(List<string> items, List<string> checkedItems)
        {
            InitializeComponent();
            m_items = items;
            m_checkedItems = checkedItems;
        }


        // #### Load and save settings:
        virtual protected void LoadSettings()
        {

        }

        virtual protected void SaveSettings()
        {

        }

        // #### Windows and control events:
        private void CheckListDlg_Load(object sender, EventArgs e)
        {
            LoadSettings();

            clbItems.Items.Clear();

            // Each item is ticked when the checked list holds the exact same string, since
            // List.Contains compares case-sensitively.
            foreach (string s in m_items)
                clbItems.Items.Add(s, m_checkedItems.Contains(s));
        }

        private void bnOK_Click(object sender, EventArgs e)
        {
            // A new list is built instead of clearing the old one, so the caller's original list
            // is left unchanged.
            m_checkedItems = new List<string>();

            // Ticked items added through Add are included here even though they never enter
            // m_items.
            foreach (string s in clbItems.CheckedItems)
            {
                m_checkedItems.Add(s);
            }

            SaveSettings();
        }

        private void bnAdd_Click(object sender, EventArgs e)
        {
            GetSingleString dlg = new GetSingleString("Add computer", "Enter computer name or IP Address:", "");

            // Whitespace-only input is ignored, and m_editText is read only after OK.
            if (dlg.ShowDialog() == DialogResult.OK && dlg.m_editText.Trim().Length > 0)
            {
                string multiItem = dlg.m_editText.ToUpper();

                foreach (string item in multiItem.Split(';'))
                {
                    if(!string.IsNullOrWhiteSpace(item))
                        clbItems.Items.Add(item.Trim(), true); // Add, CheckOnClick
                }
            }
        }
    }
}
