// Stand-in for more settings of Infragistics.Win.UltraWinGrid.UltraGridOverride and UltraGridLayout
// (Infragistics NetAdvantage, not served), held as set, and their enums.
namespace Infragistics.Win.UltraWinGrid
{
    public enum AllowColMoving { Default, NotAllowed, WithinBand, WithinGroup }

    public enum AllowColSizing { Default, None, Free, Synchronized }

    public enum RowLayoutSizing { Default, None, Horizontal, Vertical, Both }

    public enum RowSizing { Default, Fixed, Free, AutoFixed, AutoFree, Sychronized }

    public enum RowConnectorStyle { Default, None, Dotted, Dashed, Solid, Inset, Raised }

    public partial class UltraGridOverride
    {
        public AllowColMoving AllowColMoving { get; set; }
        public AllowColSizing AllowColSizing { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public RowLayoutSizing AllowRowLayoutCellSizing { get; set; }
        public RowLayoutSizing AllowRowLayoutLabelSizing { get; set; }
        public RowSizing RowSizing { get; set; }
        public SelectType SelectTypeGroupByRow { get; set; }
        public SelectType SelectTypeRow { get; set; }
    }

    public partial class UltraGridLayout
    {
        public RowConnectorStyle RowConnectorStyle { get; set; }
    }
}
