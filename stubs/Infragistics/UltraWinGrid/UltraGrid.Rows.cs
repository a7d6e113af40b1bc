// Stand-in for the row members of Infragistics.Win.UltraWinGrid.UltraGrid (Infragistics NetAdvantage,
// not served): the rows shown, their selection, InitializeRow (whose row colours the grid then
// paints), DoubleClickRow, InitializeLayout and the keys pressed in the grid. Copying cells takes
// the column headers along when the layout's AllowMultiCellOperations says CopyWithHeaders.
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public partial class UltraGrid
    {
        private readonly ConditionalWeakTable<DisplayRow, UltraGridRow> m_gridRows = new ConditionalWeakTable<DisplayRow, UltraGridRow>();
        private RowsCollection m_rowsCollection;
        private Selected m_selected;
        private bool m_bRowEventsHooked;

        public RowsCollection Rows
        {
            get { return m_rowsCollection ?? (m_rowsCollection = new RowsCollection(this)); }
        }

        public Selected Selected
        {
            get { return m_selected ?? (m_selected = new Selected(this)); }
        }

        public event InitializeRowEventHandler InitializeRow;
        public event DoubleClickRowEventHandler DoubleClickRow;
        /// <summary>
        /// Never raised in this stub; Infragistics raises InitializeLayout when the grid is bound
        /// to data.
        /// </summary>
        public event InitializeLayoutEventHandler InitializeLayout;

        internal int ShownRowCount
        {
            get { return m_rows.Count; }
        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            HookRowEvents();
            OnBound();
        }

        private void HookRowEvents()
        {
            if (m_bRowEventsHooked)
                return;
            m_bRowEventsHooked = true;
            m_view.CellFormatting += View_RowAppearance;
            m_view.CellDoubleClick += View_CellDoubleClick;
            m_view.KeyDown += View_KeyDown;
        }

        /// <summary>The grid row for a shown row, made (and InitializeRow raised) the first time it is needed.</summary>
        private UltraGridRow GridRow(int shownIndex)
        {
            DisplayRow shown = m_rows[shownIndex];
            if (!m_gridRows.TryGetValue(shown, out UltraGridRow row))
            {
                row = new UltraGridRow(shown.Row.Index, shown.Row.Index);
                row.ParentRow = ParentGridRow(shownIndex);
                m_gridRows.Add(shown, row);
                InitializeRow?.Invoke(this, new InitializeRowEventArgs(row));
            }
            return row;
        }

        internal UltraGridRow[] RootRows()
        {
            var rows = new List<UltraGridRow>();
            for (int i = 0; i < m_rows.Count; i++)
                if (m_rows[i].Level == 0)
                    rows.Add(ShownRow(i));
            return rows.ToArray();
        }

        internal void SelectRows(UltraGridRow[] rows)
        {
            for (int i = 0; i < m_rows.Count && i < m_view.RowCount; i++)
                if (m_gridRows.TryGetValue(m_rows[i], out UltraGridRow row) && rows.Contains(row))
                    m_view.Rows[i].Selected = true;
        }

        private void View_RowAppearance(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= m_rows.Count || m_rows[e.RowIndex].Level > 0)
                return;
            // Only BackColor and ForeColor are painted, and only on root rows; Infragistics also
            // applies the appearance's other settings to any row.
            Appearance appearance = GridRow(e.RowIndex).Appearance;
            if (!appearance.BackColor.IsEmpty)
                e.CellStyle.BackColor = appearance.BackColor;
            if (!appearance.ForeColor.IsEmpty)
                e.CellStyle.ForeColor = appearance.ForeColor;
        }

        private void View_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= m_rows.Count || m_rows[e.RowIndex].Level > 0)
                return;
            DoubleClickRow?.Invoke(this, new DoubleClickRowEventArgs(ShownRow(e.RowIndex)));
        }

        private void View_KeyDown(object sender, KeyEventArgs e)
        {
            m_view.ClipboardCopyMode = DisplayLayout.Override.AllowMultiCellOperations == AllowMultiCellOperation.CopyWithHeaders
                ? DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                : DataGridViewClipboardCopyMode.EnableWithoutHeaderText;
            OnKeyDown(e);
        }
    }
}
