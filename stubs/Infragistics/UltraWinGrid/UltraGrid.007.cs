// Stand-in for the parts of Infragistics.Win.UltraWinGrid.UltraGrid (Infragistics NetAdvantage, not
// served) that the dialog library (007) uses beyond showing a data source: binding a DataTable, the
// rows and cells (UltraGridRow, UltraGridCell), selection and the active row, the layout's bands with
// each column's editor, whose data filter converts the values shown, and the events InitializeLayout
// (raised when the grid is bound to a data source with new columns), DoubleClickRow and
// AfterSelectChange.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinDataSource;

namespace Infragistics.Win.UltraWinGrid
{
    public partial class UltraGrid
    {
        private bool m_bHooked;
        private string m_layoutSchema;

        public event InitializeLayoutEventHandler InitializeLayout;
        public event DoubleClickRowEventHandler DoubleClickRow;
        public event AfterSelectChangeEventHandler AfterSelectChange;

        /// <summary>An UltraDataSource over a DataTable: its columns, and each cell read from the table's row.</summary>
        private static UltraDataSource TableSource(object value)
        {
            DataTable table = value as DataTable ?? (value as DataView)?.ToTable();
            if (table == null)
                return null;
            var source = new UltraDataSource();
            foreach (DataColumn column in table.Columns)
                source.Band.Columns.Add(column.ColumnName, column.DataType);
            source.CellDataRequested += (sender, e) => e.Data = table.Rows[e.Row.Index][e.Column.Key];
            source.Rows.SetCount(table.Rows.Count);
            return source;
        }

        private void Hook()
        {
            if (m_bHooked)
                return;
            m_bHooked = true;
            m_view.CellFormatting += View_FilterValue;
            m_view.CellDoubleClick += View_CellDoubleClick;
            m_view.SelectionChanged += (sender, e) => AfterSelectChange?.Invoke(this, new AfterSelectChangeEventArgs(typeof(UltraGridRow)));
        }

        /// <summary>Binds the data source again: shows its rows, and raises InitializeLayout when its columns are new.</summary>
        public void DataBind()
        {
            ShowData();
            OnBound();
        }

        /// <summary>Builds the layout's bands for the bound data source and raises InitializeLayout once for its schema.</summary>
        private void OnBound()
        {
            Hook();
            if (m_dataSource == null)
                return;
            string schema = string.Join(",", m_dataSource.Band.Columns.Select(c => c.Key));
            if (schema == m_layoutSchema)
                return;
            m_layoutSchema = schema;
            DisplayLayout.Bands.Clear();
            AddLayoutBand(m_dataSource.Band);
            InitializeLayout?.Invoke(this, new InitializeLayoutEventArgs(DisplayLayout));
            m_view.Invalidate();
        }

        private void AddLayoutBand(UltraDataBand band)
        {
            UltraGridBand layoutBand = DisplayLayout.FindBand(band.Key) ?? new UltraGridBand(band.Key, -1);
            foreach (UltraDataColumn column in band.Columns)
                if (layoutBand.Columns[column.Key] == null)
                    layoutBand.Columns.AddRange(new object[] { new UltraGridColumn(column.Key) });
            DisplayLayout.Bands.Add(layoutBand);
            foreach (UltraDataBand child in band.ChildBands)
                AddLayoutBand(child);
        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            OnBound();
        }

        /// <summary>The rows shown, the root band's rows first in each group.</summary>
        public UltraGridRowsCollection Rows
        {
            get { return new UltraGridRowsCollection(this, m_rows.Where(r => r.Level == 0).Select(r => r.Row).ToList()); }
        }

        public SelectedRows Selected
        {
            get
            {
                var rows = new List<UltraGridRow>();
                foreach (DataGridViewRow viewRow in m_view.SelectedRows.Cast<DataGridViewRow>().OrderBy(r => r.Index))
                    if (viewRow.Index < m_rows.Count)
                        rows.Add(new UltraGridRow(this, m_rows[viewRow.Index].Row));
                return new SelectedRows(rows);
            }
        }

        /// <summary>The row of the current cell, or null.</summary>
        public UltraGridRow ActiveRow
        {
            get
            {
                int index = m_view.CurrentCell == null ? -1 : m_view.CurrentCell.RowIndex;
                return index >= 0 && index < m_rows.Count ? new UltraGridRow(this, m_rows[index].Row) : null;
            }
        }

        internal int ViewRowIndex(UltraDataRow row)
        {
            return m_rows.FindIndex(r => r.Row == row);
        }

        internal DataGridView View
        {
            get { return m_view; }
        }

        /// <summary>The number of rows shown, child rows of expanded rows included.</summary>
        internal int ShownRowCount
        {
            get { return m_rows.Count; }
        }

        internal UltraGridColumn LayoutColumn(UltraDataBand band, string key)
        {
            UltraGridBand layoutBand = DisplayLayout.Bands.FirstOrDefault(b => b.Key == band.Key);
            return layoutBand?.Columns[key] ?? new UltraGridColumn(key);
        }

        private void View_FilterValue(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= m_rows.Count || m_rows[e.RowIndex].Level != 0)
                return;
            int dataIndex = e.ColumnIndex - (m_bHasChildren ? 1 : 0);
            if (dataIndex < 0 || dataIndex >= m_columns.Count)
                return;
            UltraDataRow row = m_rows[e.RowIndex].Row;
            UltraGridColumn column = LayoutColumn(row.Band, m_columns[dataIndex].Key);
            IEditorDataFilter filter = column.Editor.DataFilter;
            if (filter == null)
                return;
            var cell = new UltraGridCell(new UltraGridRow(this, row), column);
            var args = new EditorDataFilterConvertArgs(cell.Value, ConversionDirection.OwnerToEditor, cell);
            object converted = filter.Convert(args);
            if (args.Handled)
            {
                e.Value = converted;
                e.FormattingApplied = true;
            }
        }

        private void View_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex >= 0 && e.RowIndex < m_rows.Count)
                DoubleClickRow?.Invoke(this, new DoubleClickRowEventArgs(new UltraGridRow(this, m_rows[e.RowIndex].Row)));
        }

        /// <summary>Raises DoubleClickRow for the shown row, as a double-click on it does.</summary>
        public void PerformDoubleClickRow(int shownRowIndex)
        {
            View_CellDoubleClick(m_view, new DataGridViewCellEventArgs(0, shownRowIndex));
        }
    }

    public partial class UltraGridLayout
    {
        /// <summary>The bands of the bound data source, each with a column for every data column.</summary>
        public List<UltraGridBand> Bands { get; } = new List<UltraGridBand>();
    }

    public partial class UltraGridOverride
    {
        public SelectType SelectTypeRow { get; set; }
    }

    public partial class UltraGridColumn
    {
        /// <summary>The editor that shows the column's values.</summary>
        public EmbeddableEditorBase Editor { get; } = new EmbeddableEditorBase();

        /// <summary>Whether a cell goes into edit mode on its own; the stand-in's cells are read-only.</summary>
        public bool AutoEdit { get; set; }
    }

    public class UltraGridRowsCollection : IEnumerable<UltraGridRow>
    {
        private readonly UltraGrid m_grid;
        private readonly List<UltraDataRow> m_rows;

        internal UltraGridRowsCollection(UltraGrid grid, List<UltraDataRow> rows)
        {
            m_grid = grid;
            m_rows = rows;
        }

        public int Count
        {
            get { return m_rows.Count; }
        }

        /// <summary>The rows shown, child rows of expanded rows included.</summary>
        public int VisibleRowCount
        {
            get { return m_grid.ShownRowCount; }
        }

        public UltraGridRow this[int index]
        {
            get { return new UltraGridRow(m_grid, m_rows[index]); }
        }

        /// <summary>The root rows that pass the grid's filters (it has none) and are not group-by rows.</summary>
        public UltraGridRow[] GetFilteredInNonGroupByRows()
        {
            return this.ToArray();
        }

        public IEnumerator<UltraGridRow> GetEnumerator()
        {
            return m_rows.Select(r => new UltraGridRow(m_grid, r)).GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public class UltraGridRow
    {
        private readonly UltraGrid m_grid;

        internal UltraGridRow(UltraGrid grid, UltraDataRow row)
        {
            m_grid = grid;
            DataRow = row;
        }

        internal UltraDataRow DataRow { get; private set; }

        public int Index
        {
            get { return DataRow.Index; }
        }

        public UltraGridCellsCollection Cells
        {
            get { return new UltraGridCellsCollection(this, DataRow.Band.Columns.Select(c => m_grid.LayoutColumn(DataRow.Band, c.Key)).ToList()); }
        }

        internal object GetValue(string key)
        {
            UltraDataColumn column = DataRow.Band.Columns[key];
            return column == null ? null : DataRow.GetCellValue(column);
        }

        public bool Selected
        {
            get
            {
                int index = m_grid.ViewRowIndex(DataRow);
                return index >= 0 && m_grid.View.Rows[index].Selected;
            }
            set
            {
                int index = m_grid.ViewRowIndex(DataRow);
                if (index >= 0)
                    m_grid.View.Rows[index].Selected = value;
            }
        }

        public override bool Equals(object obj)
        {
            return obj is UltraGridRow other && other.DataRow == DataRow;
        }

        public override int GetHashCode()
        {
            return DataRow.GetHashCode();
        }
    }

    public class UltraGridCellsCollection : IEnumerable<UltraGridCell>
    {
        private readonly UltraGridRow m_row;
        private readonly List<UltraGridColumn> m_columns;

        internal UltraGridCellsCollection(UltraGridRow row, List<UltraGridColumn> columns)
        {
            m_row = row;
            m_columns = columns;
        }

        public int Count
        {
            get { return m_columns.Count; }
        }

        public UltraGridCell this[string key]
        {
            get
            {
                UltraGridColumn column = m_columns.FirstOrDefault(c => c.Key == key);
                return column == null ? null : new UltraGridCell(m_row, column);
            }
        }

        public UltraGridCell this[int index]
        {
            get { return new UltraGridCell(m_row, m_columns[index]); }
        }

        public IEnumerator<UltraGridCell> GetEnumerator()
        {
            return m_columns.Select(c => new UltraGridCell(m_row, c)).GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public class UltraGridCell
    {
        internal UltraGridCell(UltraGridRow row, UltraGridColumn column)
        {
            Row = row;
            Column = column;
        }

        public UltraGridRow Row { get; private set; }
        public UltraGridColumn Column { get; private set; }

        public object Value
        {
            get { return Row.GetValue(Column.Key); }
        }

        /// <summary>The value as shown: through the column editor's data filter when it has one.</summary>
        public string Text
        {
            get
            {
                IEditorDataFilter filter = Column.Editor.DataFilter;
                if (filter != null)
                {
                    var args = new EditorDataFilterConvertArgs(Value, ConversionDirection.OwnerToEditor, this);
                    object converted = filter.Convert(args);
                    if (args.Handled)
                        return Convert.ToString(converted);
                }
                return Convert.ToString(Value);
            }
        }
    }

    public class SelectedRows
    {
        internal SelectedRows(List<UltraGridRow> rows)
        {
            Rows = new SelectedRowsCollection(rows);
        }

        public SelectedRowsCollection Rows { get; private set; }
    }

    public class SelectedRowsCollection : IEnumerable<UltraGridRow>
    {
        private readonly List<UltraGridRow> m_rows;

        internal SelectedRowsCollection(List<UltraGridRow> rows)
        {
            m_rows = rows;
        }

        public int Count
        {
            get { return m_rows.Count; }
        }

        public UltraGridRow this[int index]
        {
            get { return m_rows[index]; }
        }

        public IEnumerator<UltraGridRow> GetEnumerator()
        {
            return m_rows.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public class InitializeLayoutEventArgs : EventArgs
    {
        public InitializeLayoutEventArgs(UltraGridLayout layout)
        {
            Layout = layout;
        }

        public UltraGridLayout Layout { get; private set; }
    }

    public delegate void InitializeLayoutEventHandler(object sender, InitializeLayoutEventArgs e);

    public class DoubleClickRowEventArgs : EventArgs
    {
        public DoubleClickRowEventArgs(UltraGridRow row)
        {
            Row = row;
        }

        public UltraGridRow Row { get; private set; }
    }

    public delegate void DoubleClickRowEventHandler(object sender, DoubleClickRowEventArgs e);

    public class AfterSelectChangeEventArgs : EventArgs
    {
        public AfterSelectChangeEventArgs(Type type)
        {
            Type = type;
        }

        /// <summary>The kind of object whose selection changed (rows).</summary>
        public Type Type { get; private set; }
    }

    public delegate void AfterSelectChangeEventHandler(object sender, AfterSelectChangeEventArgs e);
}
