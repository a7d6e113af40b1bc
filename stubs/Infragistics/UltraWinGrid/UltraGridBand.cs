// Stand-in for Infragistics.Win.UltraWinGrid.UltraGridBand and UltraGridColumn (Infragistics
// NetAdvantage, not served): a layout band's columns, which the grid reads for each column's
// caption, position, width, format and whether it is hidden.
using System.Collections;
using System.Collections.Generic;

namespace Infragistics.Win.UltraWinGrid
{
    public partial class UltraGridBand
    {
        public UltraGridBand(string key, int parentIndex)
        {
            Key = key;
            ParentIndex = parentIndex;
        }

        public string Key { get; }
        public int ParentIndex { get; }
        public UltraGridColumnsCollection Columns { get; } = new UltraGridColumnsCollection();
        public UltraGridOverride Override { get; } = new UltraGridOverride();
    }

    public class UltraGridColumnsCollection : IEnumerable<UltraGridColumn>
    {
        private readonly List<UltraGridColumn> m_columns = new List<UltraGridColumn>();

        public UltraGridColumn this[string key]
        {
            // A key that no column has gives null in this stub, while the Infragistics collection
            // throws instead; LoadFromXml relies on the null to add the missing column.
            get { return m_columns.Find(c => c.Key == key); }
        }

        public void AddRange(object[] columns)
        {
            foreach (UltraGridColumn column in columns)
                m_columns.Add(column);
        }

        public IEnumerator<UltraGridColumn> GetEnumerator()
        {
            return m_columns.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public partial class UltraGridColumn
    {
        public UltraGridColumn(string key) : this(key, -1)
        {
        }

        public UltraGridColumn(string key, int index)
        {
            Key = key;
        }

        public UltraGridColumn(string key, int index, object valueList, int sortIndex, SortIndicator sortIndicator, bool hidden)
            : this(key, index)
        {
            SortIndicator = sortIndicator;
            Hidden = hidden;
        }

        public string Key { get; }
        public ColumnHeader Header { get; } = new ColumnHeader();
        public bool Hidden { get; set; }
        public int Width { get; set; }
        public string Format { get; set; }
        public SortIndicator SortIndicator { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public Activation CellActivation { get; set; }
        public DefaultableBoolean FilterClearButtonVisible { get; set; }
        public FilterEvaluationTrigger FilterEvaluationTrigger { get; set; }
        public FilterOperandStyle FilterOperandStyle { get; set; }
        public FilterOperatorDefaultValue FilterOperatorDefaultValue { get; set; }
        public FilterOperatorDropDownItems FilterOperatorDropDownItems { get; set; }
        public FilterOperatorLocation FilterOperatorLocation { get; set; }
    }

    public class ColumnHeader
    {
        public string Caption { get; set; }

        /// <summary>The column's place among the band's columns; -1 when the layout gives none.</summary>
        public int VisiblePosition { get; set; } = -1;
    }
}
