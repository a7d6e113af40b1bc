// Stand-in for the enums of Infragistics.Win.UltraWinGrid (Infragistics NetAdvantage, not served).
// Designer files cast most of them from integers, so only the members that code names are declared.
using System;

namespace Infragistics.Win.UltraWinGrid
{
    public enum AutoFitStyle { None, ResizeAllColumns, ExtendLastColumn }

    public enum SortIndicator { None, Ascending, Descending, Disabled }

    public enum Activation { AllowEdit, ActivateOnly, NoEdit, Disabled }

    public enum AllowAddNew { Default, No, Yes, TemplateOnBottom }

    public enum AllowMultiCellOperation { None=0, Copy=1, CopyWithHeaders=2 }

    public enum CellClickAction { Default, Edit, RowSelect, CellSelect, EditAndSelectText }

    public enum ColumnAutoSizeMode { }

    public enum FilterEvaluationTrigger { Default, OnCellValueChange, OnEnterKeyOrLeaveCell }

    public enum FilterOperandStyle { Default, Combo }

    public enum FilterOperatorDefaultValue { Default, Equals, Contains }

    [Flags]
    public enum FilterOperatorDropDownItems { Default=0, NotLike=1, StartsWith=2, DoesNotStartWith=4, EndsWith=8, DoesNotEndWith=16, Contains=32, DoesNotContain=64, Custom=128 }

    public enum FilterOperatorLocation { Default, Hidden }

    public enum FilterUIType { Default, FilterRow }

    public enum GroupBySummaryDisplayStyle { Default, SummaryCells }

    public enum HeaderClickAction { Default, Select, SortMulti }

    public enum LoadStyle { Default, LoadOnDemand }

    public enum ScrollBounds { Default, ScrollToFill, ScrollToLastItem }

    public enum ScrollStyle { Default, Immediate }

    public enum SelectType { Default, None, Extended }

    public enum ShowExpansionIndicator { Default, Always }

    [Flags]
    public enum SummaryDisplayAreas { None=0 }

    public enum TabNavigation { Default, NextControl }

    public enum ViewStyle { }

    public enum ViewStyleBand { }
}
