// Stand-in for the enums of Infragistics.Win.UltraWinGrid (Infragistics NetAdvantage, not served).
// Designer files cast most of them from integers, so only the members that code names are declared.
using System;

namespace Infragistics.Win.UltraWinGrid
{
    public enum AutoFitStyle { None, ResizeAllColumns, ExtendLastColumn }

    public enum SortIndicator { None, Ascending, Descending, Disabled }

    public enum Activation { AllowEdit, NoEdit }

    public enum AllowAddNew { Default, No }

    public enum AllowMultiCellOperation { None, CopyWithHeaders }

    public enum CellClickAction { Default, EditAndSelectText, RowSelect }

    public enum ColumnAutoSizeMode { }

    public enum FilterEvaluationTrigger { Default, OnCellValueChange, OnEnterKey }

    public enum FilterOperandStyle { Default, None, Edit }

    public enum FilterOperatorDefaultValue { Default, Equals, Contains }

    [Flags]
    public enum FilterOperatorDropDownItems { None = 0, StartsWith = 1, EndsWith = 2, Contains = 4, DoesNotStartWith = 8, DoesNotEndWith = 16, DoesNotContain = 32, NotLike = 64, Custom = 128 }

    public enum FilterOperatorLocation { Default, Hidden }

    public enum FilterUIType { Default, FilterRow }

    public enum GroupBySummaryDisplayStyle { }

    public enum HeaderClickAction { Default, Select, SortMulti }

    public enum LoadStyle { PreloadRows, LoadOnDemand }

    public enum ScrollBounds { ScrollToLastItem, ScrollToFill }

    public enum ScrollStyle { Deferred, Immediate }

    public enum SelectType { Default, None, Extended }

    public enum ShowExpansionIndicator { Default, Never }

    [Flags]
    public enum SummaryDisplayAreas { }

    public enum TabNavigation { NextCell, NextControlOnLastCell }

    public enum ViewStyle { MultiBand, SingleBand }

    public enum ViewStyleBand { Vertical, OutlookGroupBy }
}
