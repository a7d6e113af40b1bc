// Stand-in for more of the rows of Infragistics.Win.UltraWinDataSource: rows added by code, whose cell
// values are set through the row's indexer and kept.
namespace Infragistics.Win.UltraWinDataSource
{
    public partial class UltraDataRow
    {
        /// <summary>The value of the band's column at columnIndex; a value set is kept.</summary>
        public object this[int columnIndex]
        {
            get { return GetCellValue(Band.Columns[columnIndex]); }
            set
            {
                m_cachedData[Band.Columns[columnIndex]] = value;
                Band.DataSource.OnChanged();
            }
        }
    }

    public partial class UltraDataRowsCollection
    {
        /// <summary>Adds an empty row at the end.</summary>
        public UltraDataRow Add()
        {
            SetCount(Count + 1);
            return this[Count - 1];
        }
    }
}
