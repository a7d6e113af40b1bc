// Stand-in for the parts of Infragistics.Win.UltraWinGrid.UltraGrid (Infragistics NetAdvantage, not
// served) that the dialog library (007) uses beyond the other parts: DataBind, the layout's Bands
// (one for each band of the bound data source, with a column for each data column, which
// InitializeLayout may change: it is raised when a data source with new columns is bound), each
// column's Editor, whose data filter converts the values shown, the active row, the filtered root
// rows, AfterSelectChange, and enumerating a row's cells and the selected rows.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinDataSource;

namespace Infragistics.Win.UltraWinGrid
{
    public partial class UltraGrid
    {
        private string m_layoutSchema;
        private bool m_bLayoutHooked;

        public event AfterSelectChangeEventHandler AfterSelectChange;

        /// <summary>Binds the data source again: shows its rows, and raises InitializeLayout when its columns are new.</summary>
        public void DataBind()
        {
            ShowColumnLayout();
            OnBound();
        }

        /// <summary>Builds the layout's bands for the bound data source and raises InitializeLayout once for its columns.</summary>
        private void OnBound()
        {
            if (!m_bLayoutHooked)
            {
                m_bLayoutHooked = true;
                m_view.CellFormatting += View_FilterValue;
                m_view.SelectionChanged += (sender, e) => AfterSelectChange?.Invoke(this, new AfterSelectChangeEventArgs(typeof(UltraGridRow)));
            }
            // Until the grid is created the designer may still be adding the layout's bands.
            if (m_dataSource == null || !IsHandleCreated)
                return;
            string schema = Schema(m_dataSource.Band);
            if (schema == m_layoutSchema)
                return;
            m_layoutSchema = schema;
            DisplayLayout.Bands.Clear();
            AddLayoutBand(m_dataSource.Band);
            InitializeLayout?.Invoke(this, new InitializeLayoutEventArgs(DisplayLayout));
            // The columns are laid out again, as InitializeLayout may have moved or hidden them.
            ShowColumnLayout();
        }

        /// <summary>The layout band of the data band (the designer's, else a new one), with a column for each data column.</summary>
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

        private void View_FilterValue(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= m_rows.Count || m_rows[e.RowIndex].Level != 0)
                return;
            string key = m_view.Columns[e.ColumnIndex].Name;
            UltraGridBand layoutBand = DisplayLayout.Bands.FirstOrDefault(b => b.Key == m_dataSource.Band.Key);
            IEditorDataFilter filter = layoutBand?.Columns[key]?.Editor.DataFilter;
            if (filter == null)
                return;
            var args = new EditorDataFilterConvertArgs(e.Value, ConversionDirection.OwnerToEditor, new UltraGridCell(ShownRow(e.RowIndex), e.ColumnIndex));
            object converted = filter.Convert(args);
            if (args.Handled)
            {
                e.Value = converted;
                e.FormattingApplied = true;
            }
        }

        /// <summary>The row of the current cell, or null.</summary>
        public UltraGridRow ActiveRow
        {
            get
            {
                int index = m_view.CurrentCell == null ? -1 : m_view.CurrentCell.RowIndex;
                return index >= 0 && index < m_rows.Count ? ShownRow(index) : null;
            }
            set
            {
                int index = value == null ? -1 : ShownIndex(value);
                DataGridViewColumn column = m_view.Columns.GetFirstColumn(DataGridViewElementStates.Visible);
                if (index >= 0 && index < m_view.RowCount && column != null)
                    m_view.CurrentCell = m_view.Rows[index].Cells[column.Index];
            }
        }
    }

    public partial class UltraGridLayout
    {
        /// <summary>The bands of the bound data source, each with a column for every data column.</summary>
        public List<UltraGridBand> Bands { get; } = new List<UltraGridBand>();
    }

    public partial class UltraGridColumn
    {
        /// <summary>The editor that shows the column's values.</summary>
        public EmbeddableEditorBase Editor { get; } = new EmbeddableEditorBase();

        /// <summary>Whether a cell goes into edit mode on its own.</summary>
        public bool AutoEdit { get; set; }
    }

    public partial class RowsCollection
    {
        /// <summary>The root rows that pass the grid's filters (it filters none) and are not group-by rows.</summary>
        public UltraGridRow[] GetFilteredInNonGroupByRows()
        {
            return m_grid.RootRows();
        }
    }

    public partial class CellsCollection : IEnumerable<UltraGridCell>
    {
        public IEnumerator<UltraGridCell> GetEnumerator()
        {
            int count = m_grid.View.Columns.Cast<DataGridViewColumn>().Count(c => c.Name != "");
            for (int i = 0; i < count; i++)
                yield return this[i];
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public partial class SelectedRowsCollection : IEnumerable<UltraGridRow>
    {
        public IEnumerator<UltraGridRow> GetEnumerator()
        {
            return SelectedList.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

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
