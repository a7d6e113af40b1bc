// Stand-in for Infragistics.Win.UltraWinGrid.UltraGridRow, the grid's row collections and the row
// event arguments (Infragistics NetAdvantage, not served).
using System;
using System.Collections.Generic;

namespace Infragistics.Win.UltraWinGrid
{
    public partial class UltraGridRow
    {
        internal UltraGridRow(int index, int listIndex)
        {
            Index = index;
            ListIndex = listIndex;
        }

        /// <summary>The row's place among its band's rows.</summary>
        public int Index { get; }

        /// <summary>The row's place in the data source's list.</summary>
        public int ListIndex { get; }

        public Appearance Appearance { get; } = new Appearance();
    }

    public partial class RowsCollection
    {
        private readonly UltraGrid m_grid;

        internal RowsCollection(UltraGrid grid)
        {
            m_grid = grid;
        }

        /// <summary>The rows the grid shows, scrolled into view or not.</summary>
        public int VisibleRowCount
        {
            get { return m_grid.ShownRowCount; }
        }

        /// <summary>Every root row, as an UltraGridRow[].</summary>
        public object[] All
        {
            get { return m_grid.RootRows(); }
        }
    }

    public partial class SelectedRowsCollection
    {
        private readonly UltraGrid m_grid;

        internal SelectedRowsCollection(UltraGrid grid)
        {
            m_grid = grid;
        }

        public void AddRange(UltraGridRow[] rows)
        {
            m_grid.SelectRows(rows);
        }
    }

    public class Selected
    {
        internal Selected(UltraGrid grid)
        {
            Rows = new SelectedRowsCollection(grid);
        }

        public SelectedRowsCollection Rows { get; }
    }

    public class InitializeRowEventArgs : EventArgs
    {
        public InitializeRowEventArgs(UltraGridRow row)
        {
            Row = row;
        }

        public UltraGridRow Row { get; }
    }

    public class DoubleClickRowEventArgs : EventArgs
    {
        public DoubleClickRowEventArgs(UltraGridRow row)
        {
            Row = row;
        }

        public UltraGridRow Row { get; }
    }

    public class InitializeLayoutEventArgs : EventArgs
    {
        public InitializeLayoutEventArgs(UltraGridLayout layout)
        {
            Layout = layout;
        }

        public UltraGridLayout Layout { get; }
    }

    public delegate void InitializeRowEventHandler(object sender, InitializeRowEventArgs e);
    public delegate void DoubleClickRowEventHandler(object sender, DoubleClickRowEventArgs e);
    public delegate void InitializeLayoutEventHandler(object sender, InitializeLayoutEventArgs e);
}
