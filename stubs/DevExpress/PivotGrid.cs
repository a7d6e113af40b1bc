// Stand-in for DevExpress.XtraPivotGrid (PivotGridControl and its types; not served), built on a
// DataGridView: the rows of its data source are grouped by the values of its row-area fields (rows
// of the pivot) and column-area fields (columns), and each cell sums the data-area field (counts the
// rows when there is none) over the source rows of its group, with grand totals. Filter-area fields
// only filter: each field's button offers to move it to another area and to pick the values shown.
// Double-clicking a cell gives its source rows (drill-down); the pivot is also the data source of a
// chart (series = rows, arguments = columns), and prints its table.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraPivotGrid
{
    public enum PivotArea
    {
        RowArea,
        ColumnArea,
        FilterArea,
        DataArea,
    }

    public enum PivotChartFieldValuesProvideMode
    {
        Default,
        Value,
        DisplayText,
    }

    public class PivotGridFieldOptions
    {
        public DefaultBoolean AllowDrag { get; set; } = DefaultBoolean.Default;
        public bool AllowEdit { get; set; } = true;
    }

    public class PivotCellFormat
    {
        public FormatType FormatType { get; set; }
        public string FormatString { get; set; } = "";
    }

    public class PivotGridField
    {
        private PivotArea m_area;

        public PivotGridField()
        {
        }

        public PivotGridField(string fieldName, PivotArea area)
        {
            FieldName = fieldName;
            m_area = area;
        }

        public string FieldName { get; set; } = "";
        public string Caption { get; set; } = "";
        public PivotCellFormat CellFormat { get; } = new PivotCellFormat();
        public PivotGridFieldOptions Options { get; } = new PivotGridFieldOptions();

        /// <summary>The values of the field that are not shown (all are shown when empty).</summary>
        public HashSet<object> ExcludedValues { get; } = new HashSet<object>();

        public PivotArea Area
        {
            get { return m_area; }
            set { m_area = value; Owner?.RefreshData(); }
        }

        public string DisplayCaption
        {
            get { return string.IsNullOrEmpty(Caption) ? FieldName : Caption; }
        }

        /// <summary>Sizes the field's column to its values.</summary>
        public void BestFit()
        {
            Owner?.BestFit(this);
        }

        internal PivotGridControl Owner { get; set; }
    }

    public class PivotGridFieldCollection : Collection<PivotGridField>
    {
        private readonly PivotGridControl m_owner;

        internal PivotGridFieldCollection(PivotGridControl owner)
        {
            m_owner = owner;
        }

        public void AddRange(PivotGridField[] fields)
        {
            foreach (PivotGridField field in fields)
                Add(field);
        }

        public PivotGridField this[string fieldName]
        {
            get { return this.FirstOrDefault(f => f.FieldName == fieldName); }
        }

        protected override void InsertItem(int index, PivotGridField item)
        {
            item.Owner = m_owner;
            base.InsertItem(index, item);
            m_owner.RefreshData();
        }
    }

    public class PivotGridOptionsView
    {
        private readonly PivotGridControl m_owner;
        private bool m_showColumnGrandTotals = true;
        private bool m_showRowGrandTotals = true;

        internal PivotGridOptionsView(PivotGridControl owner)
        {
            m_owner = owner;
        }

        /// <summary>The row of column totals at the bottom.</summary>
        public bool ShowColumnGrandTotals
        {
            get { return m_showColumnGrandTotals; }
            set { m_showColumnGrandTotals = value; m_owner.RefreshData(); }
        }

        /// <summary>The column of row totals at the right.</summary>
        public bool ShowRowGrandTotals
        {
            get { return m_showRowGrandTotals; }
            set { m_showRowGrandTotals = value; m_owner.RefreshData(); }
        }
    }

    public class PivotGridOptionsChartDataSource
    {
        /// <summary>False: one series per pivot row, its arguments the pivot's columns.</summary>
        public bool ProvideDataByColumns { get; set; } = true;
        public PivotChartFieldValuesProvideMode FieldValuesProvideMode { get; set; }
    }

    public class PivotGridCells
    {
        private readonly PivotGridControl m_owner;

        internal PivotGridCells(PivotGridControl owner)
        {
            m_owner = owner;
        }

        /// <summary>The rows of data cells, the grand-total row included.</summary>
        public int RowCount
        {
            get { return m_owner.DataRowCount; }
        }

        /// <summary>The columns of data cells, the grand-total column included.</summary>
        public int ColumnCount
        {
            get { return m_owner.DataColumnCount; }
        }

        /// <summary>The selected data cells: X the first column, Y the first row.</summary>
        public Rectangle Selection
        {
            get { return m_owner.GetSelection(); }
            set { m_owner.SetSelection(value); }
        }

        /// <summary>The value of a data cell.</summary>
        public double GetCellValue(int columnIndex, int rowIndex)
        {
            return m_owner.CellValue(rowIndex, columnIndex);
        }
    }

    public class PivotCellEventArgs : EventArgs
    {
        private readonly PivotGridControl m_owner;

        internal PivotCellEventArgs(PivotGridControl owner, int rowIndex, int columnIndex)
        {
            m_owner = owner;
            RowIndex = rowIndex;
            ColumnIndex = columnIndex;
        }

        public int RowIndex { get; private set; }
        public int ColumnIndex { get; private set; }

        public object Value
        {
            get { return m_owner.CellValue(RowIndex, ColumnIndex); }
        }

        /// <summary>The source rows summed in the cell.</summary>
        public PivotDrillDownDataSource CreateDrillDownDataSource()
        {
            return m_owner.CreateDrillDownDataSource(RowIndex, ColumnIndex);
        }
    }

    public delegate void PivotCellEventHandler(object sender, PivotCellEventArgs e);

    public class PivotFieldDisplayTextEventArgs : EventArgs
    {
        internal PivotFieldDisplayTextEventArgs(PivotGridField field, object value)
        {
            Field = field;
            Value = value;
            DisplayText = Convert.ToString(value);
        }

        public PivotGridField Field { get; private set; }
        public object Value { get; private set; }
        public string DisplayText { get; set; }
    }

    public delegate void PivotFieldDisplayTextEventHandler(object sender, PivotFieldDisplayTextEventArgs e);

    /// <summary>One source row of a drill-down, its values by column index or name.</summary>
    public class PivotDrillDownDataRow
    {
        private readonly DataRow m_row;

        internal PivotDrillDownDataRow(DataRow row)
        {
            m_row = row;
        }

        public object this[int columnIndex]
        {
            get { return m_row[columnIndex]; }
        }

        public object this[string columnName]
        {
            get { return m_row[columnName]; }
        }
    }

    /// <summary>The source rows of a pivot cell; its item properties are the source's columns.</summary>
    public class PivotDrillDownDataSource : ITypedList, IEnumerable
    {
        private readonly DataTable m_table;
        private readonly List<DataRow> m_rows;

        internal PivotDrillDownDataSource(DataTable table, List<DataRow> rows)
        {
            m_table = table;
            m_rows = rows;
        }

        public int RowCount
        {
            get { return m_rows.Count; }
        }

        public PivotDrillDownDataRow this[int rowIndex]
        {
            get { return new PivotDrillDownDataRow(m_rows[rowIndex]); }
        }

        PropertyDescriptorCollection ITypedList.GetItemProperties(PropertyDescriptor[] listAccessors)
        {
            return ((ITypedList)m_table.DefaultView).GetItemProperties(listAccessors);
        }

        string ITypedList.GetListName(PropertyDescriptor[] listAccessors)
        {
            return m_table.TableName;
        }

        public IEnumerator GetEnumerator()
        {
            return m_rows.Select(r => new PivotDrillDownDataRow(r)).GetEnumerator();
        }
    }

    /// <summary>One point of the pivot as a chart sees it.</summary>
    public class PivotChartPoint
    {
        public string Series;
        public string Argument;
        public double Value;
    }

    public class PivotGridControl : Control, ISupportInitialize
    {
        private const string TotalText = "Grand Total";

        private readonly DataGridView m_grid;
        private readonly FlowLayoutPanel m_fieldBar;
        private object m_dataSource;
        private int m_initCount;

        private List<PivotGridField> m_rowFields = new List<PivotGridField>();
        private List<PivotGridField> m_columnFields = new List<PivotGridField>();
        private List<object[]> m_rowKeys = new List<object[]>();
        private List<object[]> m_columnKeys = new List<object[]>();
        private double[,] m_values = new double[0, 0];
        private bool m_rowTotals;
        private bool m_columnTotals;
        private List<DataRow> m_sourceRows = new List<DataRow>();

        public event PivotCellEventHandler CellDoubleClick;
        public event PivotFieldDisplayTextEventHandler FieldValueDisplayText;

        /// <summary>Raised when the pivot's cells have been computed anew.</summary>
        public event EventHandler DataChanged;

        public PivotGridControl()
        {
            Fields = new PivotGridFieldCollection(this);
            OptionsView = new PivotGridOptionsView(this);
            Cells = new PivotGridCells(this);
            m_grid = new DataGridView
            {
                Dock = DockStyle.Fill,
                ReadOnly = true,
                AllowUserToAddRows = false,
                AllowUserToDeleteRows = false,
                AllowUserToResizeRows = false,
                RowHeadersVisible = false,
                SelectionMode = DataGridViewSelectionMode.CellSelect,
                BackgroundColor = SystemColors.Window,
            };
            m_grid.CellDoubleClick += grid_CellDoubleClick;
            m_fieldBar = new FlowLayoutPanel { Dock = DockStyle.Top, AutoSize = true, WrapContents = true, Padding = new Padding(2) };
            Controls.Add(m_grid);
            Controls.Add(m_fieldBar);
        }

        public PivotGridFieldCollection Fields { get; private set; }
        public PivotGridOptionsView OptionsView { get; private set; }
        public PivotGridOptionsChartDataSource OptionsChartDataSource { get; } = new PivotGridOptionsChartDataSource();
        public PivotGridCells Cells { get; private set; }

        /// <summary>The table shown: the grid that lays out the pivot.</summary>
        public DataGridView Grid
        {
            get { return m_grid; }
        }

        /// <summary>A DataTable (or a DataView of one).</summary>
        public object DataSource
        {
            get { return m_dataSource; }
            set { m_dataSource = value; RefreshData(); }
        }

        public bool IsPrintingAvailable
        {
            get { return true; }
        }

        public void BeginInit()
        {
            m_initCount++;
        }

        public void EndInit()
        {
            m_initCount--;
            RefreshData();
        }

        private DataTable SourceTable
        {
            get { return m_dataSource as DataTable ?? (m_dataSource as DataView)?.ToTable(); }
        }

        private string DisplayText(PivotGridField field, object value)
        {
            var args = new PivotFieldDisplayTextEventArgs(field, value);
            FieldValueDisplayText?.Invoke(this, args);
            return args.DisplayText;
        }

        private static int CompareKeys(object[] a, object[] b)
        {
            for (int i = 0; i < a.Length; i++)
            {
                int result = a[i] is DBNull || b[i] is DBNull ? (a[i] is DBNull ? 0 : 1) - (b[i] is DBNull ? 0 : 1)
                    : Comparer.Default.Compare(a[i], b[i]);
                if (result != 0)
                    return result;
            }
            return 0;
        }

        private static string KeyText(object[] key)
        {
            return string.Join("\u0001", key.Select(v => Convert.ToString(v)).ToArray());
        }

        /// <summary>Groups the source rows and sums the cells again, then shows them.</summary>
        public void RefreshData()
        {
            if (m_initCount > 0)
                return;
            m_rowFields = Fields.Where(f => f.Area == PivotArea.RowArea).ToList();
            m_columnFields = Fields.Where(f => f.Area == PivotArea.ColumnArea).ToList();
            PivotGridField dataField = Fields.FirstOrDefault(f => f.Area == PivotArea.DataArea);
            m_rowTotals = OptionsView.ShowRowGrandTotals;
            m_columnTotals = OptionsView.ShowColumnGrandTotals;
            m_sourceRows = new List<DataRow>();
            var rowKeys = new Dictionary<string, object[]>();
            var columnKeys = new Dictionary<string, object[]>();
            DataTable table = SourceTable;
            if (table != null)
            {
                foreach (DataRow row in table.Rows)
                {
                    if (!Passes(row, table))
                        continue;
                    m_sourceRows.Add(row);
                    object[] rowKey = Key(row, m_rowFields, table);
                    object[] columnKey = Key(row, m_columnFields, table);
                    rowKeys[KeyText(rowKey)] = rowKey;
                    columnKeys[KeyText(columnKey)] = columnKey;
                }
            }
            m_rowKeys = rowKeys.Values.ToList();
            m_rowKeys.Sort(CompareKeys);
            m_columnKeys = columnKeys.Values.ToList();
            m_columnKeys.Sort(CompareKeys);
            var rowIndex = new Dictionary<string, int>();
            for (int i = 0; i < m_rowKeys.Count; i++)
                rowIndex[KeyText(m_rowKeys[i])] = i;
            var columnIndex = new Dictionary<string, int>();
            for (int i = 0; i < m_columnKeys.Count; i++)
                columnIndex[KeyText(m_columnKeys[i])] = i;

            m_values = new double[m_rowKeys.Count + 1, m_columnKeys.Count + 1];
            foreach (DataRow row in m_sourceRows)
            {
                double value = 1;
                if (dataField != null && table.Columns.Contains(dataField.FieldName))
                    value = row[dataField.FieldName] is DBNull ? 0 : Convert.ToDouble(row[dataField.FieldName]);
                int r = rowIndex[KeyText(Key(row, m_rowFields, table))];
                int c = columnIndex[KeyText(Key(row, m_columnFields, table))];
                m_values[r, c] += value;
                m_values[r, m_columnKeys.Count] += value;
                m_values[m_rowKeys.Count, c] += value;
                m_values[m_rowKeys.Count, m_columnKeys.Count] += value;
            }
            ShowData(dataField);
            ShowFieldBar();
            DataChanged?.Invoke(this, EventArgs.Empty);
        }

        private bool Passes(DataRow row, DataTable table)
        {
            foreach (PivotGridField field in Fields)
            {
                if (field.ExcludedValues.Count > 0 && table.Columns.Contains(field.FieldName) && field.ExcludedValues.Contains(row[field.FieldName]))
                    return false;
            }
            return true;
        }

        private static object[] Key(DataRow row, List<PivotGridField> fields, DataTable table)
        {
            var key = new object[fields.Count];
            for (int i = 0; i < fields.Count; i++)
                key[i] = table.Columns.Contains(fields[i].FieldName) ? row[fields[i].FieldName] : DBNull.Value;
            return key;
        }

        internal int DataRowCount
        {
            get { return m_rowKeys.Count + (m_columnTotals ? 1 : 0); }
        }

        internal int DataColumnCount
        {
            get { return m_columnKeys.Count + (m_rowTotals ? 1 : 0); }
        }

        internal double CellValue(int rowIndex, int columnIndex)
        {
            return m_values[Math.Min(rowIndex, m_rowKeys.Count), Math.Min(columnIndex, m_columnKeys.Count)];
        }

        private string KeyDisplay(object[] key, List<PivotGridField> fields)
        {
            if (key.Length == 0)
                return TotalText;
            return string.Join(" | ", key.Select((v, i) => DisplayText(fields[i], v)).ToArray());
        }

        private void ShowData(PivotGridField dataField)
        {
            m_grid.SuspendLayout();
            m_grid.Rows.Clear();
            m_grid.Columns.Clear();
            foreach (PivotGridField field in m_rowFields)
                m_grid.Columns.Add(new DataGridViewTextBoxColumn { HeaderText = field.DisplayCaption, SortMode = DataGridViewColumnSortMode.NotSortable, Frozen = true });
            if (m_rowFields.Count == 0)
                m_grid.Columns.Add(new DataGridViewTextBoxColumn { HeaderText = "", SortMode = DataGridViewColumnSortMode.NotSortable, Frozen = true });
            string format = dataField != null && dataField.CellFormat.FormatType == FormatType.Numeric ? "N0" : "G";
            foreach (object[] key in m_columnKeys)
                m_grid.Columns.Add(new DataGridViewTextBoxColumn { HeaderText = KeyDisplay(key, m_columnFields), SortMode = DataGridViewColumnSortMode.NotSortable, DefaultCellStyle = { Alignment = DataGridViewContentAlignment.MiddleRight } });
            if (m_rowTotals)
                m_grid.Columns.Add(new DataGridViewTextBoxColumn { HeaderText = TotalText, SortMode = DataGridViewColumnSortMode.NotSortable, DefaultCellStyle = { Alignment = DataGridViewContentAlignment.MiddleRight, Font = new Font(Font, FontStyle.Bold) } });
            for (int r = 0; r < DataRowCount; r++)
            {
                var cells = new object[HeaderColumns + DataColumnCount];
                if (r < m_rowKeys.Count)
                {
                    for (int i = 0; i < m_rowFields.Count; i++)
                        cells[i] = DisplayText(m_rowFields[i], m_rowKeys[r][i]);
                }
                else
                {
                    cells[0] = TotalText;
                }
                for (int c = 0; c < DataColumnCount; c++)
                    cells[HeaderColumns + c] = CellValue(r, c).ToString(format);
                int added = m_grid.Rows.Add(cells);
                if (r >= m_rowKeys.Count)
                    m_grid.Rows[added].DefaultCellStyle.Font = new Font(Font, FontStyle.Bold);
            }
            m_grid.ResumeLayout();
        }

        private void ShowFieldBar()
        {
            m_fieldBar.SuspendLayout();
            m_fieldBar.Controls.Clear();
            foreach (PivotArea area in new[] { PivotArea.FilterArea, PivotArea.RowArea, PivotArea.ColumnArea, PivotArea.DataArea })
            {
                m_fieldBar.Controls.Add(new Label { Text = area.ToString().Replace("Area", "") + ":", AutoSize = true, Margin = new Padding(6, 8, 0, 0) });
                foreach (PivotGridField field in Fields.Where(f => f.Area == area))
                {
                    var button = new Button { Text = field.DisplayCaption + (field.ExcludedValues.Count > 0 ? " *" : ""), AutoSize = true, Tag = field };
                    button.Click += fieldButton_Click;
                    m_fieldBar.Controls.Add(button);
                }
            }
            m_fieldBar.ResumeLayout();
        }

        private void fieldButton_Click(object sender, EventArgs e)
        {
            var button = (Button)sender;
            var field = (PivotGridField)button.Tag;
            var menu = new ContextMenuStrip();
            if (field.Options.AllowDrag != DefaultBoolean.False)
            {
                foreach (PivotArea area in new[] { PivotArea.RowArea, PivotArea.ColumnArea, PivotArea.FilterArea })
                {
                    if (area == field.Area)
                        continue;
                    PivotArea target = area;
                    menu.Items.Add("Move to " + area.ToString().Replace("Area", " area"), null, (s, a) => field.Area = target);
                }
            }
            if (field.Area != PivotArea.DataArea)
                menu.Items.Add("Filter values...", null, (s, a) => PickValues(field));
            if (menu.Items.Count > 0)
                menu.Show(button, new Point(0, button.Height));
        }

        /// <summary>Lets the user pick the values of the field that are shown.</summary>
        private void PickValues(PivotGridField field)
        {
            DataTable table = SourceTable;
            if (table == null || !table.Columns.Contains(field.FieldName))
                return;
            var values = table.Rows.Cast<DataRow>().Select(r => r[field.FieldName]).Distinct().OrderBy(v => v, Comparer<object>.Default).ToList();
            using (var form = new Form { Text = field.DisplayCaption, ClientSize = new Size(260, 320), StartPosition = FormStartPosition.CenterParent, FormBorderStyle = FormBorderStyle.SizableToolWindow })
            {
                var list = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Dock = DockStyle.Bottom };
                foreach (object value in values)
                    list.Items.Add(DisplayText(field, value), !field.ExcludedValues.Contains(value));
                form.Controls.Add(list);
                form.Controls.Add(ok);
                form.AcceptButton = ok;
                if (form.ShowDialog(FindForm()) != DialogResult.OK)
                    return;
                field.ExcludedValues.Clear();
                for (int i = 0; i < values.Count; i++)
                    if (!list.GetItemChecked(i))
                        field.ExcludedValues.Add(values[i]);
            }
            RefreshData();
        }

        internal void BestFit(PivotGridField field)
        {
            int index = m_rowFields.IndexOf(field);
            if (index >= 0 && index < m_grid.Columns.Count)
                m_grid.AutoResizeColumn(index, DataGridViewAutoSizeColumnMode.AllCells);
        }

        private int HeaderColumns
        {
            get { return Math.Max(1, m_rowFields.Count); }
        }

        internal Rectangle GetSelection()
        {
            var cells = m_grid.SelectedCells.Cast<DataGridViewCell>().Where(c => c.ColumnIndex >= HeaderColumns).ToList();
            if (cells.Count == 0)
                return Rectangle.Empty;
            int left = cells.Min(c => c.ColumnIndex) - HeaderColumns;
            int top = cells.Min(c => c.RowIndex);
            return new Rectangle(left, top, cells.Max(c => c.ColumnIndex) - HeaderColumns - left + 1, cells.Max(c => c.RowIndex) - top + 1);
        }

        internal void SetSelection(Rectangle selection)
        {
            m_grid.ClearSelection();
            for (int r = selection.Top; r < selection.Bottom && r < m_grid.Rows.Count; r++)
                for (int c = selection.Left; c < selection.Right && c + HeaderColumns < m_grid.Columns.Count; c++)
                    m_grid.Rows[r].Cells[c + HeaderColumns].Selected = true;
        }

        private void grid_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex < 0 || e.ColumnIndex < HeaderColumns)
                return;
            PerformCellDoubleClick(e.RowIndex, e.ColumnIndex - HeaderColumns);
        }

        /// <summary>Raises CellDoubleClick for a data cell, as a double-click on it does.</summary>
        public void PerformCellDoubleClick(int rowIndex, int columnIndex)
        {
            CellDoubleClick?.Invoke(this, new PivotCellEventArgs(this, rowIndex, columnIndex));
        }

        internal PivotDrillDownDataSource CreateDrillDownDataSource(int rowIndex, int columnIndex)
        {
            DataTable table = SourceTable;
            var rows = m_sourceRows.Where(row =>
                (rowIndex >= m_rowKeys.Count || CompareKeys(Key(row, m_rowFields, table), m_rowKeys[rowIndex]) == 0)
                && (columnIndex >= m_columnKeys.Count || CompareKeys(Key(row, m_columnFields, table), m_columnKeys[columnIndex]) == 0)).ToList();
            return new PivotDrillDownDataSource(table ?? new DataTable(), rows);
        }

        /// <summary>
        /// The data cells (no totals) as chart points: by rows, each pivot row a series and each
        /// column an argument; by columns, the other way round.
        /// </summary>
        public List<PivotChartPoint> GetChartData()
        {
            var points = new List<PivotChartPoint>();
            for (int r = 0; r < m_rowKeys.Count; r++)
            {
                for (int c = 0; c < m_columnKeys.Count; c++)
                {
                    string rowText = KeyDisplay(m_rowKeys[r], m_rowFields);
                    string columnText = KeyDisplay(m_columnKeys[c], m_columnFields);
                    bool byColumns = OptionsChartDataSource.ProvideDataByColumns;
                    points.Add(new PivotChartPoint { Series = byColumns ? columnText : rowText, Argument = byColumns ? rowText : columnText, Value = m_values[r, c] });
                }
            }
            return points;
        }

        /// <summary>Previews the pivot table for printing.</summary>
        public void ShowPrintPreview()
        {
            using (var document = new PrintDocument { DocumentName = Name })
            using (var preview = new PrintPreviewDialog { Document = document })
            {
                int nextRow = -1;
                document.BeginPrint += (s, e) => nextRow = -1;
                document.PrintPage += (s, e) => nextRow = PrintRows(e, nextRow);
                preview.ShowDialog(FindForm());
            }
        }

        /// <summary>Prints the header (row -1) and the rows from first on that fit; the next row to print, or HasMorePages false.</summary>
        private int PrintRows(PrintPageEventArgs e, int first)
        {
            Rectangle bounds = e.MarginBounds;
            int columns = m_grid.Columns.Count;
            if (columns == 0)
                return first;
            float width = bounds.Width / (float)columns;
            float lineHeight = Font.GetHeight(e.Graphics) + 4;
            float y = bounds.Top;
            int row = first;
            for (; row < m_grid.Rows.Count && y + lineHeight <= bounds.Bottom; row++)
            {
                for (int c = 0; c < columns; c++)
                {
                    string text = row < 0 ? m_grid.Columns[c].HeaderText : Convert.ToString(m_grid.Rows[row].Cells[c].Value);
                    e.Graphics.DrawString(text, Font, Brushes.Black, new RectangleF(bounds.Left + c * width, y, width, lineHeight));
                }
                y += lineHeight;
            }
            e.HasMorePages = row < m_grid.Rows.Count;
            return row;
        }
    }
}

namespace DevExpress.XtraPivotGrid.Data
{
    /// <summary>The source rows a pivot groups.</summary>
    public class PivotGridSourceRows : List<DataRow>
    {
    }
}
