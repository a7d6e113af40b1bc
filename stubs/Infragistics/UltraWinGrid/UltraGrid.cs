// Stand-in for Infragistics.Win.UltraWinGrid.UltraGrid (Infragistics NetAdvantage, not served), built
// on a WinForms DataGridView in virtual mode. Bound to an UltraDataSource it shows the root band's
// rows, asking the data source for each cell shown; a row whose band has child bands gets a +/- cell
// that expands it, and its child rows are shown below it, each cell as "Caption: value". The layout's
// band with the data band's key gives the columns their captions, order, widths, formats and hiding.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinDataSource;

namespace Infragistics.Win.UltraWinGrid
{
    public partial class UltraGrid : Control, ISupportInitialize
    {
        private class DisplayRow
        {
            public UltraDataRow Row;
            public int Level;
        }

        private readonly DataGridView m_view;
        private UltraDataSource m_dataSource;
        private readonly List<UltraDataColumn> m_columns = new List<UltraDataColumn>();
        private readonly List<int> m_visibleColumns = new List<int>();
        private readonly List<DisplayRow> m_rows = new List<DisplayRow>();
        private readonly HashSet<UltraDataRow> m_expanded = new HashSet<UltraDataRow>();
        private string m_schema = "";
        private bool m_bHasChildren;
        private bool m_bShowing;

        public UltraGrid()
        {
            m_view = new DataGridView
            {
                Dock = DockStyle.Fill,
                VirtualMode = true,
                ReadOnly = true,
                AllowUserToAddRows = false,
                AllowUserToDeleteRows = false,
                RowHeadersVisible = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect,
                BackgroundColor = SystemColors.Window,
            };
            m_view.CellValueNeeded += View_CellValueNeeded;
            m_view.CellFormatting += View_CellFormatting;
            m_view.CellClick += View_CellClick;
            Controls.Add(m_view);
            AttachRowEvents();
        }

        public UltraGridLayout DisplayLayout { get; } = new UltraGridLayout();

        /// <summary>
        /// Stored but never read in this stub; in Infragistics, it decides whether operating-system
        /// themes draw the grid.
        /// </summary>
        public DefaultableBoolean UseOsThemes { get; set; }

        public object DataSource
        {
            get { return m_dataSource; }
            set
            {
                if (m_dataSource != null)
                    m_dataSource.Changed -= DataSource_Changed;
                // Only an UltraDataSource or a DataTable is shown in this stub; any other value
                // leaves the grid empty. Infragistics also binds DataSets, lists and other list
                // sources.
                m_dataSource = value as UltraDataSource ?? FromDataTable(value as System.Data.DataTable);
                if (m_dataSource != null)
                    m_dataSource.Changed += DataSource_Changed;
                m_expanded.Clear();
                ShowColumnLayout();
                OnBound();
            }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        private void DataSource_Changed(object sender, EventArgs e)
        {
            if (!m_bShowing)
                ShowData();
        }

        private static string Schema(UltraDataBand band)
        {
            return band.Key + "(" + string.Join(",", band.Columns.Select(c => c.Key))
                + string.Concat(band.ChildBands.Select(Schema)) + ")";
        }

        /// <summary>Shows the data source's rows again, rebuilding the columns when its bands changed.</summary>
        private void ShowData()
        {
            m_bShowing = true;
            try
            {
                string schema = m_dataSource == null ? "" : Schema(m_dataSource.Band);
                if (schema != m_schema)
                {
                    m_schema = schema;
                    BuildColumns();
                }
                m_rows.Clear();
                if (m_dataSource != null)
                    AddRows(m_dataSource.Rows, 0);
                m_expanded.RemoveWhere(r => !m_rows.Any(d => d.Row == r));
                if (m_view.ColumnCount > 0)
                    m_view.RowCount = m_rows.Count + (m_view.AllowUserToAddRows ? 1 : 0);
                m_view.Invalidate();
            }
            finally
            {
                m_bShowing = false;
            }
        }

        private void AddRows(UltraDataRowsCollection rows, int level)
        {
            foreach (UltraDataRow row in rows)
            {
                m_rows.Add(new DisplayRow { Row = row, Level = level });
                if (m_expanded.Contains(row))
                    foreach (UltraDataBand childBand in row.Band.ChildBands)
                        AddRows(row.GetChildRows(childBand), level + 1);
            }
        }

        private void BuildColumns()
        {
            m_view.AllowUserToAddRows = false;
            m_view.RowCount = 0;
            m_view.Columns.Clear();
            m_columns.Clear();
            m_visibleColumns.Clear();
            if (m_dataSource == null)
                return;
            UltraDataBand band = m_dataSource.Band;
            m_bHasChildren = band.ChildBands.Count > 0;
            if (m_bHasChildren)
                m_view.Columns.Add(new DataGridViewTextBoxColumn { Name = "", HeaderText = "", Width = 22, Resizable = DataGridViewTriState.False });

            UltraGridBand layoutBand = DisplayLayout.FindBand(band.Key);
            var ordered = band.Columns.Select((c, i) => new { Column = c, Index = i, Layout = layoutBand?.Columns[c.Key] })
                .OrderBy(c => c.Layout == null || c.Layout.Header.VisiblePosition < 0 ? int.MaxValue : c.Layout.Header.VisiblePosition)
                .ThenBy(c => c.Index);
            foreach (var c in ordered)
            {
                var column = new DataGridViewTextBoxColumn
                {
                    Name = c.Column.Key,
                    HeaderText = c.Layout?.Header.Caption ?? c.Column.Key,
                    Visible = c.Layout == null || !c.Layout.Hidden,
                    SortMode = DataGridViewColumnSortMode.NotSortable,
                };
                if (c.Layout != null && c.Layout.Width > 0)
                    column.Width = c.Layout.Width;
                if (c.Layout?.Format != null)
                    column.DefaultCellStyle.Format = c.Layout.Format;
                m_view.Columns.Add(column);
                m_columns.Add(c.Column);
                if (column.Visible)
                    m_visibleColumns.Add(m_view.Columns.Count - 1);
            }
            AddUnboundColumns(layoutBand);
            // Only ExtendLastColumn is applied in this stub; other styles, such as Infragistics'
            // ResizeAllColumns, leave the widths as set.
            if (DisplayLayout.AutoFitStyle == AutoFitStyle.ExtendLastColumn && m_visibleColumns.Count > 0)
                m_view.Columns[m_visibleColumns[m_visibleColumns.Count - 1]].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
        }

        private void View_CellValueNeeded(object sender, DataGridViewCellValueEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= m_rows.Count)
                return;
            DisplayRow shown = m_rows[e.RowIndex];
            int dataIndex = e.ColumnIndex - (m_bHasChildren ? 1 : 0);
            if (dataIndex >= m_columns.Count)
                return;
            if (dataIndex < 0)
            {
                if (shown.Row.Band.ChildBands.Count > 0)
                    e.Value = m_expanded.Contains(shown.Row) ? "-" : "+";
                return;
            }
            if (shown.Level == 0)
            {
                e.Value = shown.Row.GetCellValue(m_columns[dataIndex]);
                return;
            }
            // A child row's columns take the places of the visible columns, in the child band's order.
            int position = m_visibleColumns.IndexOf(e.ColumnIndex);
            UltraDataBand band = shown.Row.Band;
            if (position < 0 || position >= band.Columns.Count)
                return;
            UltraDataColumn column = band.Columns[position];
            string caption = DisplayLayout.FindBand(band.Key)?.Columns[column.Key]?.Header.Caption ?? column.Key;
            e.Value = caption + ": " + Convert.ToString(shown.Row.GetCellValue(column));
        }

        private void View_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex >= 0 && e.RowIndex < m_rows.Count && m_rows[e.RowIndex].Level > 0)
                e.CellStyle.BackColor = SystemColors.Info;
        }

        private void View_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            if (!m_bHasChildren || e.ColumnIndex != 0 || e.RowIndex < 0 || e.RowIndex >= m_rows.Count)
                return;
            UltraDataRow row = m_rows[e.RowIndex].Row;
            if (row.Band.ChildBands.Count == 0)
                return;
            if (!m_expanded.Remove(row))
                m_expanded.Add(row);
            ShowData();
        }
    }
}
