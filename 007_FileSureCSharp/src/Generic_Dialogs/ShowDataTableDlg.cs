using System;
using System.Data;
using System.Windows.Forms;
using Utility;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>Shows the rows of a table, e.g. the result of a custom query.</summary>
    public partial class ShowDataTableDlg : Form
    {
        public ShowDataTableDlg(DataTable table)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
                dgvTable.DataSource = table;
                Text = "Query results (" + table.Rows.Count + " rows)";
            }
        }
    }
}
