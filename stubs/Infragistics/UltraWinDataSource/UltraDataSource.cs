// Stand-in for Infragistics.Win.UltraWinDataSource.UltraDataSource (Infragistics NetAdvantage, not
// served): a data source whose rows hold no data of their own. The owner gives the row counts; each
// cell value is asked for through CellDataRequested (kept while CacheData stays true), and a child
// band's rows are counted through InitializeRowsCollection the first time they are needed.
using System;
using System.ComponentModel;

namespace Infragistics.Win.UltraWinDataSource
{
    public class UltraDataSource : Component, ISupportInitialize
    {
        public UltraDataSource()
        {
            Band = new UltraDataBand(this, "Band 0", null);
            Rows = new UltraDataRowsCollection(Band, null);
        }

        public UltraDataSource(IContainer container) : this()
        {
            container?.Add(this);
        }

        public bool AllowAdd { get; set; } = true;
        public bool AllowDelete { get; set; } = true;
        public bool ReadOnly { get; set; }

        /// <summary>The root band: its columns and child bands.</summary>
        public UltraDataBand Band { get; }

        /// <summary>The rows of the root band.</summary>
        public UltraDataRowsCollection Rows { get; }

        public event CellDataRequestedEventHandler CellDataRequested;
        public event InitializeRowsCollectionEventHandler InitializeRowsCollection;

        /// <summary>Raised when rows, columns or bands change, so that bound grids show them again.</summary>
        internal event EventHandler Changed;

        internal void OnChanged()
        {
            Changed?.Invoke(this, EventArgs.Empty);
        }

        internal void OnCellDataRequested(CellDataRequestedEventArgs e)
        {
            CellDataRequested?.Invoke(this, e);
        }

        internal void OnInitializeRowsCollection(UltraDataRowsCollection rows)
        {
            InitializeRowsCollection?.Invoke(this, new InitializeRowsCollectionEventArgs(rows));
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }

    public delegate void CellDataRequestedEventHandler(object sender, CellDataRequestedEventArgs e);

    public delegate void InitializeRowsCollectionEventHandler(object sender, InitializeRowsCollectionEventArgs e);

    public class CellDataRequestedEventArgs : EventArgs
    {
        public CellDataRequestedEventArgs(UltraDataRow row, UltraDataColumn column)
        {
            Row = row;
            Column = column;
        }

        public UltraDataRow Row { get; }
        public UltraDataColumn Column { get; }
        public object Data { get; set; }

        /// <summary>When left true, the row keeps the value and does not ask for it again.</summary>
        public bool CacheData { get; set; } = true;
    }

    public class InitializeRowsCollectionEventArgs : EventArgs
    {
        public InitializeRowsCollectionEventArgs(UltraDataRowsCollection rows)
        {
            Rows = rows;
        }

        public UltraDataRowsCollection Rows { get; }
    }
}
