// Stand-in for the enums of Infragistics.Win.UltraWinGrid (Infragistics NetAdvantage, not served).
// Designer files cast most of them from integers, so only the members that code names are declared.
using System;

namespace Infragistics.Win.UltraWinGrid
{
    public enum AutoFitStyle { None, ResizeAllColumns, ExtendLastColumn }

    public enum SortIndicator { None, Ascending, Descending, Disabled }

    public enum Activation { AllowEdit, NoEdit, ActivateOnly, Disabled }

    public enum AllowAddNew { Default, No, Yes, TemplateOnBottom }

    public enum AllowMultiCellOperation { None, CopyWithHeaders, Copy }

    public enum CellClickAction { Default, EditAndSelectText, RowSelect, Edit, CellSelect }

    public enum ColumnAutoSizeMode { Default, None, VisibleRows, AllRowsInBand }

    public enum FilterEvaluationTrigger { Default, OnCellValueChange, OnEnterKey, OnEnterKeyOrLeaveCell }

    public enum FilterOperandStyle { Default, None, Edit, Combo, Disabled }

    public enum FilterOperatorDefaultValue { Default, Equals, Contains }

    [Flags]
    public enum FilterOperatorDropDownItems { None = 0, StartsWith = 1, EndsWith = 2, Contains = 4, DoesNotStartWith = 8, DoesNotEndWith = 16, DoesNotContain = 32, NotLike = 64, Custom = 128, Default = 256, Equals = 512, StringDefaultSet = Equals | StartsWith | EndsWith | Contains | DoesNotStartWith | DoesNotEndWith | DoesNotContain, Match = 1024, DoesNotMatch = 2048, NotEquals = 4096 }

    public enum FilterOperatorLocation { Default, Hidden, WithOperand }

    public enum FilterUIType { Default, FilterRow, HeaderIcons }

    public enum GroupBySummaryDisplayStyle { Default, SummaryCells }

    public enum HeaderClickAction { Default, Select, SortMulti, SortSingle }

    public enum LoadStyle { PreloadRows, LoadOnDemand, Default }

    public enum ScrollBounds { ScrollToLastItem, ScrollToFill, Default }

    public enum ScrollStyle { Deferred, Immediate, Default }

    public enum SelectType { Default, None, Extended, Single }

    public enum ShowExpansionIndicator { Default, Never, Always, CheckOnDisplay }

    [Flags]
    public enum SummaryDisplayAreas { None=0, Default = 1 }

    public enum TabNavigation { NextCell, NextControlOnLastCell, Default, NextControl, NextRow }

    public enum ViewStyle { MultiBand, SingleBand }

    public enum ViewStyleBand { Vertical, OutlookGroupBy }
}
