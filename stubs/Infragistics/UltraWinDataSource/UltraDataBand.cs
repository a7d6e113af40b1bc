// Stand-in for the bands and columns of Infragistics.Win.UltraWinDataSource (Infragistics NetAdvantage,
// not served): the schema of an UltraDataSource, a root band with columns and child bands.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Infragistics.Win.UltraWinDataSource
{
    public class UltraDataBand
    {
        internal UltraDataBand(UltraDataSource source, string key, UltraDataBand parentBand)
        {
            DataSource = source;
            Key = key;
            ParentBand = parentBand;
            Columns = new UltraDataColumnsCollection(this);
            ChildBands = new UltraDataBandsCollection(this);
        }

        internal UltraDataSource DataSource { get; }
        public string Key { get; }
        public UltraDataBand ParentBand { get; }
        public UltraDataColumnsCollection Columns { get; }
        public UltraDataBandsCollection ChildBands { get; }
    }

    public partial class UltraDataColumn
    {
        public UltraDataColumn(string key)
        {
            Key = key;
        }

        public string Key { get; }
        public Type DataType { get; set; } = typeof(string);
    }

    public class UltraDataColumnsCollection : IEnumerable<UltraDataColumn>
    {
        private readonly UltraDataBand m_band;
        private readonly List<UltraDataColumn> m_columns = new List<UltraDataColumn>();

        internal UltraDataColumnsCollection(UltraDataBand band)
        {
            m_band = band;
        }

        public int Count
        {
            get { return m_columns.Count; }
        }

        public UltraDataColumn this[int index]
        {
            get { return m_columns[index]; }
        }

        public UltraDataColumn this[string key]
        {
            get { return m_columns.Find(c => c.Key == key); }
        }

        /// <summary>
        /// Columns whose key is already present are added anyway in this stub, unlike the
        /// Infragistics keyed collection, which throws for a duplicate key.
        /// </summary>
        public UltraDataColumn Add(string key, Type dataType)
        {
            var column = new UltraDataColumn(key) { DataType = dataType };
            m_columns.Add(column);
            m_band.DataSource.OnChanged();
            return column;
        }

        public void AddRange(object[] columns)
        {
            foreach (UltraDataColumn column in columns)
                m_columns.Add(column);
            m_band.DataSource.OnChanged();
        }

        public void Clear()
        {
            m_columns.Clear();
            m_band.DataSource.OnChanged();
        }

        public IEnumerator<UltraDataColumn> GetEnumerator()
        {
            return m_columns.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public class UltraDataBandsCollection : IEnumerable<UltraDataBand>
    {
        private readonly UltraDataBand m_parentBand;
        private readonly List<UltraDataBand> m_bands = new List<UltraDataBand>();

        internal UltraDataBandsCollection(UltraDataBand parentBand)
        {
            m_parentBand = parentBand;
        }

        public int Count
        {
            get { return m_bands.Count; }
        }

        public UltraDataBand this[int index]
        {
            get { return m_bands[index]; }
        }

        /// <summary>
        /// Band keys are not checked for duplicates here either, unlike Infragistics, which throws
        /// for a key already in the collection.
        /// </summary>
        public UltraDataBand Add(string key)
        {
            var band = new UltraDataBand(m_parentBand.DataSource, key, m_parentBand);
            m_bands.Add(band);
            m_parentBand.DataSource.OnChanged();
            return band;
        }

        public void Clear()
        {
            m_bands.Clear();
            m_parentBand.DataSource.OnChanged();
        }

        public IEnumerator<UltraDataBand> GetEnumerator()
        {
            return m_bands.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
