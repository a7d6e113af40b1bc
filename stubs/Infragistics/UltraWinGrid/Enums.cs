// Stand-in for the enums of Infragistics.Win.UltraWinGrid (Infragistics NetAdvantage, not served).
// Designer files cast most of them from integers, so only the members that code names are declared.
using System;

namespace Infragistics.Win.UltraWinGrid
{
    public enum AutoFitStyle { None, ResizeAllColumns, ExtendLastColumn }

    public enum SortIndicator { None, Ascending, Descending, Disabled }

    public enum Activation { AllowEdit, ActivateOnly, NoEdit, Disabled }

    public enum AllowAddNew { Default, No, Yes }

    public enum AllowMultiCellOperation { Default, None, Copy, CopyWithHeaders }

    public enum CellClickAction { Default, Edit, RowSelect, CellSelect }

    public enum ColumnAutoSizeMode { Default, None, VisibleRows, AllRowsInBand }

    public enum FilterEvaluationTrigger { Default, OnCellValueChange, OnEnterKey, OnLeaveCell }

    public enum FilterOperandStyle { Default, None, Combo, Edit }

    public enum FilterOperatorDefaultValue { Default, Equals, Contains, StartsWith }

    [Flags]
    public enum FilterOperatorDropDownItems { None = 0, Equals = 1, Contains = 2, StringDefaultSet = 0xff }

    public enum FilterOperatorLocation { Default, WithOperand, AboveOperand, Hidden }

    public enum FilterUIType { Default, HeaderIcons, FilterRow }

    public enum GroupBySummaryDisplayStyle { Default, Text, SummaryCells }

    public enum HeaderClickAction { Default, Select, SortSingle, SortMulti }

    public enum LoadStyle { PreloadRows, LoadOnDemand }

    public enum ScrollBounds { ScrollToLastItem, ScrollToFill }

    public enum ScrollStyle { Default, Immediate, Deferred }

    public enum SelectType { Default, None, Single, Extended }

    public enum ShowExpansionIndicator { Default, Always, Never, CheckOnDisplay, CheckOnExpand }

    [Flags]
    public enum SummaryDisplayAreas { None = 0, Top = 1, Bottom = 2 }

    public enum TabNavigation { NextCell, NextControl }

    public enum ViewStyle { MultiBand, SingleBand }

    public enum ViewStyleBand { }
}
