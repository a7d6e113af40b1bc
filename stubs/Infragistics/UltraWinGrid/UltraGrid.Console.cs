// Part of the Infragistics UltraGrid stand-in: what the FileSure console's (006) data view adds: the
// InitializePrint event that UltraGridPrintDocument raises before it prints (cancelling it prints
// nothing), and the filter and action events it hooks, which this grid (no filter row, no actions)
// has no occasion to raise.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class LogicalPageLayoutInfo
    {
        public int FitWidthToPages { get; set; }
    }

    public class CancelablePrintEventArgs : CancelEventArgs
    {
        public CancelablePrintEventArgs(UltraGridLayout printLayout)
        {
            PrintLayout = printLayout;
        }

        public UltraGridLayout PrintLayout { get; }
        public LogicalPageLayoutInfo DefaultLogicalPageLayoutInfo { get; } = new LogicalPageLayoutInfo();
    }

    public delegate void InitializePrintEventHandler(object sender, CancelablePrintEventArgs e);

    public class FilterCellValueChangedEventArgs : EventArgs
    {
    }

    public delegate void FilterCellValueChangedEventHandler(object sender, FilterCellValueChangedEventArgs e);

    public class AfterRowFilterChangedEventArgs : EventArgs
    {
    }

    public delegate void AfterRowFilterChangedEventHandler(object sender, AfterRowFilterChangedEventArgs e);

    public class AfterUltraGridPerformActionEventArgs : EventArgs
    {
    }

    public delegate void AfterUltraGridPerformActionEventHandler(object sender, AfterUltraGridPerformActionEventArgs e);

    public partial class UltraGrid
    {
        public event InitializePrintEventHandler InitializePrint;
        public event FilterCellValueChangedEventHandler FilterCellValueChanged;
        public event AfterRowFilterChangedEventHandler AfterRowFilterChanged;
        public event AfterUltraGridPerformActionEventHandler AfterPerformAction;

        /// <summary>Raises InitializePrint; false when a handler cancels the printing.</summary>
        internal bool OnInitializePrint()
        {
            foreach (UltraGridBand band in DisplayLayout.Bands)
                band.m_grid = this;
            var e = new CancelablePrintEventArgs(DisplayLayout);
            InitializePrint?.Invoke(this, e);
            return !e.Cancel;
        }

        /// <summary>The grid row a child row is shown under (null for a root row).</summary>
        private UltraGridRow ParentGridRow(int shownIndex)
        {
            for (int i = shownIndex - 1; i >= 0; i--)
                if (m_rows[i].Level < m_rows[shownIndex].Level)
                    return GridRow(i);
            return null;
        }
    }

    public enum PerformAutoSizeType { None, VisibleRows, AllRowsInBand }

    public enum FilterComparisionOperator { Equals, NotEquals, LessThan, LessThanOrEqualTo, GreaterThan, GreaterThanOrEqualTo, Like, NotLike, Match, DoesNotMatch, StartsWith, DoesNotStartWith, EndsWith, DoesNotEndWith, Contains, DoesNotContain, Custom }

    /// <summary>A cell of the filter row: the operator and the operand the user gave for the column (none: DBNull).</summary>
    public class UltraGridFilterCell
    {
        public FilterComparisionOperator FilterOperator { get; set; } = FilterComparisionOperator.Like;
        public object Value { get; set; } = DBNull.Value;
    }

    public class FilterCellsCollection
    {
        private readonly UltraGridFilterCell[] m_cells;

        internal FilterCellsCollection(int count)
        {
            m_cells = new UltraGridFilterCell[count];
            for (int i = 0; i < count; i++)
                m_cells[i] = new UltraGridFilterCell();
        }

        /// <summary>Every cell, as an UltraGridFilterCell[].</summary>
        public object[] All
        {
            get { return m_cells; }
        }
    }

    /// <summary>The row of filter cells over the grid's root band, a cell for each of its columns.</summary>
    public class UltraGridFilterRow
    {
        internal UltraGridFilterRow(int columns)
        {
            Cells = new FilterCellsCollection(columns);
        }

        public FilterCellsCollection Cells { get; }
    }

    public partial class RowsCollection
    {
        private UltraGridFilterRow m_filterRow;

        public UltraGridFilterRow FilterRow
        {
            get { return m_filterRow ?? (m_filterRow = new UltraGridFilterRow(Math.Max(m_grid.View.Columns.Count, 16))); }
        }

        /// <summary>The root row showing the data source's row at the index (null when none does).</summary>
        public UltraGridRow GetRowWithListIndex(int listIndex)
        {
            foreach (UltraGridRow row in m_grid.RootRows())
                if (row.ListIndex == listIndex)
                    return row;
            return null;
        }
    }

    public partial class UltraGridRow
    {
        /// <summary>The row a child row is shown under; null for a root row.</summary>
        public UltraGridRow ParentRow { get; internal set; }
    }

    public partial class SelectedRowsCollection
    {
        public void Add(UltraGridRow row)
        {
            m_grid.SelectRows(new[] { row });
        }
    }

    public partial class UltraGridBand
    {
        internal UltraGrid m_grid;

        /// <summary>Sizes the band's columns to their contents, of the rows shown or of all rows.</summary>
        public void PerformAutoResizeColumns(bool sizeHiddenColumns, PerformAutoSizeType type)
        {
            m_grid?.View.AutoResizeColumns(type == PerformAutoSizeType.VisibleRows ? DataGridViewAutoSizeColumnsMode.DisplayedCells : DataGridViewAutoSizeColumnsMode.AllCells);
        }
    }
}

namespace Infragistics.Win.UltraWinDataSource
{
    public partial class UltraDataColumn
    {
        public DefaultableBoolean ReadOnly { get; set; }
    }
}
