// Stand-in for the enums of Infragistics.Win.UltraWinGrid (Infragistics NetAdvantage, not served).
// Designer files cast most of them from integers, so only the members that code names are declared.
using System;

namespace Infragistics.Win.UltraWinGrid
{
    public enum AutoFitStyle { None, ResizeAllColumns, ExtendLastColumn }

    public enum SortIndicator { None, Ascending, Descending, Disabled }

    public enum Activation { }

    public enum AllowAddNew { }

    public enum AllowMultiCellOperation { }

    public enum CellClickAction { }

    public enum ColumnAutoSizeMode { }

    public enum FilterEvaluationTrigger { }

    public enum FilterOperandStyle { }

    public enum FilterOperatorDefaultValue { }

    [Flags]
    public enum FilterOperatorDropDownItems { }

    public enum FilterOperatorLocation { }

    public enum FilterUIType { }

    public enum GroupBySummaryDisplayStyle { }

    public enum HeaderClickAction { }

    public enum LoadStyle { }

    public enum ScrollBounds { }

    public enum ScrollStyle { }

    public enum SelectType { }

    public enum ShowExpansionIndicator { }

    [Flags]
    public enum SummaryDisplayAreas { }

    public enum TabNavigation { }

    public enum ViewStyle { }

    public enum ViewStyleBand { }
}
