// Stand-in for the rows of Infragistics.Win.UltraWinDataSource (Infragistics NetAdvantage, not
// served): rows that know only their place; their cell values come from the data source's
// CellDataRequested event.
using System.Collections;
using System.Collections.Generic;

namespace Infragistics.Win.UltraWinDataSource
{
    public partial class UltraDataRow
    {
        private readonly UltraDataRowsCollection m_collection;
        private readonly Dictionary<UltraDataColumn, object> m_cachedData = new Dictionary<UltraDataColumn, object>();
        private readonly Dictionary<UltraDataBand, UltraDataRowsCollection> m_childRows = new Dictionary<UltraDataBand, UltraDataRowsCollection>();

        internal UltraDataRow(UltraDataRowsCollection collection, int index)
        {
            m_collection = collection;
            Index = index;
        }

        public int Index { get; }

        public UltraDataBand Band
        {
            get { return m_collection.Band; }
        }

        public UltraDataRow ParentRow
        {
            get { return m_collection.ParentRow; }
        }

        /// <summary>The cell's value: the kept one, else the one the CellDataRequested handler gives.</summary>
        public object GetCellValue(UltraDataColumn column)
        {
            if (m_cachedData.TryGetValue(column, out object data))
                return data;
            var e = new CellDataRequestedEventArgs(this, column);
            Band.DataSource.OnCellDataRequested(e);
            if (e.CacheData)
                m_cachedData[column] = e.Data;
            return e.Data;
        }

        /// <summary>The rows of a child band under this row, counted by InitializeRowsCollection when first asked for.</summary>
        public UltraDataRowsCollection GetChildRows(UltraDataBand childBand)
        {
            if (!m_childRows.TryGetValue(childBand, out UltraDataRowsCollection rows))
            {
                rows = new UltraDataRowsCollection(childBand, this);
                m_childRows[childBand] = rows;
                Band.DataSource.OnInitializeRowsCollection(rows);
            }
            return rows;
        }
    }

    public partial class UltraDataRowsCollection : IEnumerable<UltraDataRow>
    {
        private readonly List<UltraDataRow> m_rows = new List<UltraDataRow>();

        internal UltraDataRowsCollection(UltraDataBand band, UltraDataRow parentRow)
        {
            Band = band;
            ParentRow = parentRow;
        }

        public UltraDataBand Band { get; }
        public UltraDataRow ParentRow { get; }

        public int Count
        {
            get { return m_rows.Count; }
        }

        public UltraDataRow this[int index]
        {
            get { return m_rows[index]; }
        }

        /// <summary>Adds rows at the end or removes them from the end; the rows that stay keep their values.</summary>
        public void SetCount(int count)
        {
            if (count < m_rows.Count)
                m_rows.RemoveRange(count, m_rows.Count - count);
            while (m_rows.Count < count)
                m_rows.Add(new UltraDataRow(this, m_rows.Count));
            Band.DataSource.OnChanged();
        }

        public void Clear()
        {
            SetCount(0);
        }

        public IEnumerator<UltraDataRow> GetEnumerator()
        {
            return m_rows.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
