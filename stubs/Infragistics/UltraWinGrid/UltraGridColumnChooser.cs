// Stand-in for Infragistics.Win.UltraWinGrid.UltraGridColumnChooser (Infragistics NetAdvantage, not
// served), built on a WinForms CheckedListBox: one entry for each column of the source grid, checked
// while the column is shown; checking or unchecking shows or hides it in the grid.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridColumnChooser : CheckedListBox, ISupportInitialize
    {
        private UltraGrid m_sourceGrid;
        private List<DataGridViewColumn> m_columns = new List<DataGridViewColumn>();
        private bool m_bFilling;

        public UltraGridColumnChooser()
        {
            CheckOnClick = true;
        }

        public UltraGridLayout DisplayLayout { get; } = new UltraGridLayout();
        public string StyleLibraryName { get; set; }
        public string StyleSetName { get; set; }

        public UltraGrid SourceGrid
        {
            get { return m_sourceGrid; }
            set
            {
                m_sourceGrid = value;
                m_bFilling = true;
                Items.Clear();
                m_columns = value == null ? new List<DataGridViewColumn>() : value.ShownColumns(false);
                foreach (DataGridViewColumn column in m_columns)
                    Items.Add(column.HeaderText, column.Visible);
                m_bFilling = false;
            }
        }

        protected override void OnItemCheck(ItemCheckEventArgs e)
        {
            base.OnItemCheck(e);
            if (!m_bFilling && m_sourceGrid != null)
                m_sourceGrid.SetColumnHidden(m_columns[e.Index].Name, e.NewValue != CheckState.Checked);
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
