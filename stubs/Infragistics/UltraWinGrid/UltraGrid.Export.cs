// Stand-in for Infragistics.Win.UltraWinGrid.UltraGrid (Infragistics NetAdvantage, not served): what the
// grid's exporter, print document and column chooser read and change - the columns shown, in the
// order shown, and the rows' cell values.
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public partial class UltraGrid
    {
        /// <summary>The data columns, in the order the grid shows them, with their captions and widths.</summary>
        internal List<DataGridViewColumn> ShownColumns(bool visibleOnly)
        {
            return m_view.Columns.Cast<DataGridViewColumn>()
                .Where(c => c.Name != "" && (!visibleOnly || c.Visible))
                .OrderBy(c => c.DisplayIndex)
                .ToList();
        }

        /// <summary>The cell values of the shown rows (only the root band's when rootOnly), for the given columns.</summary>
        internal List<object[]> RowValues(List<DataGridViewColumn> columns, bool rootOnly)
        {
            var rows = new List<object[]>();
            foreach (DisplayRow shown in m_rows)
            {
                if (rootOnly && shown.Level > 0)
                    continue;
                var values = new object[columns.Count];
                for (int i = 0; i < columns.Count; i++)
                {
                    int dataIndex = columns[i].Index - (m_bHasChildren ? 1 : 0);
                    if (shown.Level == 0)
                        values[i] = shown.Row.GetCellValue(m_columns[dataIndex]);
                    else if (i < shown.Row.Band.Columns.Count)
                        values[i] = shown.Row.GetCellValue(shown.Row.Band.Columns[i]);
                }
                rows.Add(values);
            }
            return rows;
        }

        /// <summary>Shows or hides a column, in the grid and in its layout band.</summary>
        internal void SetColumnHidden(string key, bool hidden)
        {
            if (m_view.Columns.Contains(key))
                m_view.Columns[key].Visible = !hidden;
            UltraGridColumn column = m_dataSource == null ? null : DisplayLayout.FindBand(m_dataSource.Band.Key)?.Columns[key];
            if (column != null)
                column.Hidden = hidden;
        }
    }
}
