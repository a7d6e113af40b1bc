// Stand-in for more of Infragistics.Win.UltraWinGrid.UltraGrid: its rows and cells, row selection,
// the layout's Button-style columns that no data column backs (a button in each row that raises
// ClickCellButton), DoubleClickRow, editing (a cell's new value is written to the data row after
// BeforeRowUpdate lets it; an add-row at the bottom when the layout allows adding), a column's
// EditorComponent (a text editor whose buttons act on the current cell), a DataTable as data source,
// and the mouse events of the grid area.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinEditors;

namespace Infragistics.Win.UltraWinGrid
{
    public partial class UltraGrid
    {
        private readonly List<UltraGridColumn> m_unboundColumns = new List<UltraGridColumn>();
        private readonly Dictionary<UltraGridColumn, int> m_unboundIndexes = new Dictionary<UltraGridColumn, int>();

        public event CellEventHandler ClickCellButton;
        public event CancelableRowEventHandler BeforeRowUpdate;

        internal DataGridView View
        {
            get { return m_view; }
        }

        /// <summary>The grid row for a shown row, knowing its grid.</summary>
        internal UltraGridRow ShownRow(int shownIndex)
        {
            UltraGridRow row = GridRow(shownIndex);
            row.Grid = this;
            return row;
        }

        /// <summary>Where the grid shows a root row.</summary>
        internal int ShownIndex(UltraGridRow row)
        {
            return m_rows.FindIndex(d => d.Level == 0 && d.Row.Index == row.ListIndex);
        }

        private void AttachRowEvents()
        {
            DisplayLayout.Grid = this;
            m_view.MouseDown += (sender, e) => OnMouseDown(TranslateMouse(e));
            m_view.CellContentClick += View_CellContentClick;
            m_view.CellValuePushed += View_CellValuePushed;
            m_view.CellBeginEdit += View_CellBeginEdit;
        }

        private MouseEventArgs TranslateMouse(MouseEventArgs e)
        {
            Point point = PointToClient(m_view.PointToScreen(e.Location));
            return new MouseEventArgs(e.Button, e.Clicks, point.X, point.Y, e.Delta);
        }

        /// <summary>The layout band's button columns, which no column of the data band backs, after the bound ones.</summary>
        private void AddUnboundColumns(UltraGridBand layoutBand)
        {
            m_unboundColumns.Clear();
            m_unboundIndexes.Clear();
            if (layoutBand != null)
            {
                // Only these added columns get buttons and raise ClickCellButton in this stub; in
                // Infragistics, a bound column whose Style is Button shows cell buttons too.
                foreach (UltraGridColumn layoutColumn in layoutBand.Columns.Where(c => c.Style == ColumnStyle.Button && m_columns.All(d => d.Key != c.Key)))
                {
                    var column = new DataGridViewButtonColumn { Text = string.IsNullOrEmpty(layoutColumn.Header.Caption) ? "..." : layoutColumn.Header.Caption, UseColumnTextForButtonValue = true };
                    column.Name = layoutColumn.Key;
                    column.HeaderText = layoutColumn.Header.Caption ?? layoutColumn.Key;
                    column.Visible = !layoutColumn.Hidden;
                    column.SortMode = DataGridViewColumnSortMode.NotSortable;
                    if (layoutColumn.Width > 0)
                        column.Width = layoutColumn.Width;
                    m_view.Columns.Add(column);
                    m_unboundColumns.Add(layoutColumn);
                    m_unboundIndexes[layoutColumn] = column.Index;
                    if (layoutColumn.Header.VisiblePosition >= 0 && layoutColumn.Header.VisiblePosition < m_view.Columns.Count)
                        column.DisplayIndex = layoutColumn.Header.VisiblePosition;
                }
            }

            if (m_dataSource == null)
                return;
            UltraGridOverride settings = layoutBand?.Override ?? DisplayLayout.Override;
            // Cells are edited only where the layout allows updating in so many words.
            bool bUpdate = DisplayLayout.Override.AllowUpdate == DefaultableBoolean.True || layoutBand?.Override.AllowUpdate == DefaultableBoolean.True;
            // Only an explicit True lets cells be edited in this stub; in Infragistics,
            // AllowUpdate left at Default allows editing.
            m_view.ReadOnly = !bUpdate;
            m_view.AllowUserToAddRows = bUpdate && m_dataSource.AllowAdd
                && (DisplayLayout.Override.AllowAddNew == AllowAddNew.TemplateOnBottom || settings.AllowAddNew == AllowAddNew.TemplateOnBottom);
        }

        /// <summary>The grid's column for a view column: the layout's, else one made for the data column.</summary>
        internal UltraGridColumn GridColumn(int viewIndex)
        {
            UltraGridColumn unbound = m_unboundColumns.FirstOrDefault(c => m_unboundIndexes[c] == viewIndex);
            if (unbound != null)
                return unbound;
            UltraDataColumn column = DataColumnAt(viewIndex);
            if (column == null)
                return null;
            return DisplayLayout.FindBand(m_dataSource.Band.Key)?.Columns[column.Key] ?? new UltraGridColumn(column.Key);
        }

        /// <summary>The data column a view column shows, or null.</summary>
        private UltraDataColumn DataColumnAt(int viewIndex)
        {
            int dataIndex = viewIndex - (m_bHasChildren ? 1 : 0);
            return dataIndex >= 0 && dataIndex < m_columns.Count ? m_columns[dataIndex] : null;
        }

        internal int ViewIndex(string key)
        {
            DataGridViewColumn column = m_view.Columns[key];
            return column == null ? -1 : column.Index;
        }

        internal object CellValue(int rowIndex, int viewIndex)
        {
            UltraDataColumn column = DataColumnAt(viewIndex);
            return column == null ? null : m_rows[rowIndex].Row.GetCellValue(column);
        }

        internal void SetCellValue(int rowIndex, int viewIndex, object value)
        {
            UltraDataColumn column = DataColumnAt(viewIndex);
            if (column == null)
                return;
            m_bShowing = true;
            try
            {
                m_rows[rowIndex].Row[m_dataSource.Band.Columns.ToList().IndexOf(column)] = value;
            }
            finally
            {
                m_bShowing = false;
            }
        }

        private void View_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= m_rows.Count || !(m_view.Columns[e.ColumnIndex] is DataGridViewButtonColumn))
                return;
            ClickCellButton?.Invoke(this, new CellEventArgs(new UltraGridCell(ShownRow(e.RowIndex), e.ColumnIndex)));
        }

        /// <summary>A cell's edited value goes to the data row, unless BeforeRowUpdate cancels it.</summary>
        private void View_CellValuePushed(object sender, DataGridViewCellValueEventArgs e)
        {
            if (e.RowIndex == m_rows.Count && m_view.AllowUserToAddRows)
            {
                // A value typed into the add-row: the data source gets a row for it, which the view already shows.
                m_bShowing = true;
                try
                {
                    m_rows.Add(new DisplayRow { Row = m_dataSource.Rows.Add() });
                }
                finally
                {
                    m_bShowing = false;
                }
            }
            if (e.RowIndex < 0 || e.RowIndex >= m_rows.Count)
                return;
            var row = ShownRow(e.RowIndex);
            object previous = CellValue(e.RowIndex, e.ColumnIndex);
            SetCellValue(e.RowIndex, e.ColumnIndex, e.Value);
            var args = new CancelableRowEventArgs(row);
            // This stub raises BeforeRowUpdate after each edited cell's value is already written,
            // and writes the old value back on cancel; Infragistics raises it once, before a row's
            // changes are committed.
            BeforeRowUpdate?.Invoke(this, args);
            if (args.Cancel)
                SetCellValue(e.RowIndex, e.ColumnIndex, previous);
        }

        /// <summary>A column whose EditorComponent is a text editor: its buttons act on the cell being edited.</summary>
        private void View_CellBeginEdit(object sender, DataGridViewCellCancelEventArgs e)
        {
            // Only an UltraTextEditor is honoured in this stub, laid over the cell; Infragistics
            // embeds any editor component in the cell itself.
            if (GridColumn(e.ColumnIndex)?.EditorComponent is UltraTextEditor editor && e.RowIndex < m_rows.Count)
            {
                editor.Context = new UltraGridCell(ShownRow(e.RowIndex), e.ColumnIndex);
                Rectangle bounds = m_view.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, false);
                editor.Parent = this;
                editor.Bounds = new Rectangle(PointToClient(m_view.PointToScreen(bounds.Location)), bounds.Size);
                editor.Text = Convert.ToString(CellValue(e.RowIndex, e.ColumnIndex));
                editor.Visible = true;
                editor.BringToFront();
                editor.Leave += Editor_Leave;
                e.Cancel = true;
            }
        }

        private void Editor_Leave(object sender, EventArgs e)
        {
            var editor = (UltraTextEditor)sender;
            editor.Leave -= Editor_Leave;
            editor.Visible = false;
            if (editor.Context is UltraGridCell cell)
                cell.Value = editor.Text;
        }

        /// <summary>A DataTable shown through a data source whose cells are the table's.</summary>
        private static UltraDataSource FromDataTable(DataTable table)
        {
            if (table == null)
                return null;
            var source = new UltraDataSource();
            foreach (DataColumn column in table.Columns)
                source.Band.Columns.Add(column.ColumnName, column.DataType);
            source.CellDataRequested += (sender, e) => e.Data = table.Rows[e.Row.Index][e.Column.Key];
            source.Rows.SetCount(table.Rows.Count);
            return source;
        }
    }

    public partial class UltraGridColumn
    {
        public ColumnStyle Style { get; set; }
        public ButtonDisplayStyle ButtonDisplayStyle { get; set; }
        public Appearance CellButtonAppearance { get; set; }

        /// <summary>The editor that edits the column's cells (a text editor with buttons).</summary>
        public object EditorComponent { get; set; }
    }

    public partial class UltraGridLayout
    {
        /// <summary>The grid area, which finds the row under a point.</summary>
        public UIElement UIElement
        {
            get { return new GridElement(Grid, null); }
        }
    }

    internal class GridElement : UIElement
    {
        private readonly UltraGrid m_grid;
        private readonly UltraGridRow m_row;

        internal GridElement(UltraGrid grid, UltraGridRow row)
        {
            m_grid = grid;
            m_row = row;
        }

        public override UIElement ElementFromPoint(Point point)
        {
            Point viewPoint = m_grid.View.PointToClient(m_grid.PointToScreen(point));
            DataGridView.HitTestInfo hit = m_grid.View.HitTest(viewPoint.X, viewPoint.Y);
            return new GridElement(m_grid, hit.RowIndex >= 0 && hit.RowIndex < m_grid.ShownRowCount ? m_grid.ShownRow(hit.RowIndex) : null);
        }

        public override object GetContext(Type type)
        {
            // Only an UltraGridRow, or a type it derives from, is given here; in Infragistics, a
            // cell's element also gives its UltraGridCell and UltraGridColumn.
            return type.IsInstanceOfType(m_row) ? m_row : null;
        }
    }

    public partial class UltraGridRow
    {
        internal UltraGrid Grid;

        public bool Selected
        {
            // A row that is not a root row gets index -1 from ShownIndex, so this throws in this
            // stub; Infragistics lets child rows be selected.
            get { return Grid.View.Rows[Grid.ShownIndex(this)].Selected; }
            set { Grid.View.Rows[Grid.ShownIndex(this)].Selected = value; }
        }

        public CellsCollection Cells
        {
            get { return new CellsCollection(this, Grid); }
        }
    }

    public partial class RowsCollection : IEnumerable<UltraGridRow>
    {
        public int Count
        {
            // The count and the indexer include expanded child rows in this stub; in Infragistics,
            // the grid's Rows holds only the top-level rows.
            get { return m_grid.ShownRowCount; }
        }

        public UltraGridRow this[int index]
        {
            get { return m_grid.ShownRow(index); }
        }

        public IEnumerator<UltraGridRow> GetEnumerator()
        {
            for (int i = 0; i < m_grid.ShownRowCount; i++)
                yield return m_grid.ShownRow(i);
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public partial class SelectedRowsCollection
    {
        private List<UltraGridRow> SelectedList
        {
            get
            {
                return m_grid.View.SelectedRows.Cast<DataGridViewRow>().Where(r => r.Index >= 0 && r.Index < m_grid.ShownRowCount)
                    .OrderBy(r => r.Index).Select(r => m_grid.ShownRow(r.Index)).ToList();
            }
        }

        public int Count
        {
            get { return SelectedList.Count; }
        }

        public UltraGridRow this[int index]
        {
            get { return SelectedList[index]; }
        }

        public void Clear()
        {
            m_grid.View.ClearSelection();
        }
    }

    /// <summary>
    /// Both enums have only these values in this stub; Infragistics defines more styles.
    /// </summary>
    public enum ColumnStyle { Default, Button }

    public enum ButtonDisplayStyle { OnMouseEnter, Always }

    public partial class CellsCollection
    {
        private readonly UltraGridRow m_row;
        private readonly UltraGrid m_grid;

        internal CellsCollection(UltraGridRow row, UltraGrid grid)
        {
            m_row = row;
            m_grid = grid;
        }

        public UltraGridCell this[int index]
        {
            get { return new UltraGridCell(m_row, m_grid.View.Columns.Cast<DataGridViewColumn>().Where(c => c.Name != "").ElementAt(index).Index); }
        }

        public UltraGridCell this[string key]
        {
            // An unknown key gives a cell at index -1 in this stub, whose Value and Column are
            // null; Infragistics throws for a key that is not in the collection.
            get { return new UltraGridCell(m_row, m_grid.ViewIndex(key)); }
        }
    }

    public class UltraGridCell
    {
        private readonly int m_viewIndex;

        internal UltraGridCell(UltraGridRow row, int viewIndex)
        {
            Row = row;
            m_viewIndex = viewIndex;
        }

        public UltraGridRow Row { get; }

        private UltraGrid Grid
        {
            get { return Row.Grid; }
        }

        public UltraGridColumn Column
        {
            get { return Grid.GridColumn(m_viewIndex); }
        }

        public object Value
        {
            get { return Grid.CellValue(Grid.ShownIndex(Row), m_viewIndex); }
            set
            {
                Grid.SetCellValue(Grid.ShownIndex(Row), m_viewIndex, value);
                Grid.View.InvalidateCell(m_viewIndex, Grid.ShownIndex(Row));
            }
        }
    }

    public delegate void CellEventHandler(object sender, CellEventArgs e);

    public class CellEventArgs : EventArgs
    {
        public CellEventArgs(UltraGridCell cell)
        {
            Cell = cell;
        }

        public UltraGridCell Cell { get; }
    }

    public delegate void CancelableRowEventHandler(object sender, CancelableRowEventArgs e);

    public class CancelableRowEventArgs : System.ComponentModel.CancelEventArgs
    {
        public CancelableRowEventArgs(UltraGridRow row)
        {
            Row = row;
        }

        public UltraGridRow Row { get; }
    }
}
