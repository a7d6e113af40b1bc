// Part of the Infragistics UltraTabControl stand-in: what the FileSure console (006) adds, the
// SelectedTabChanged arguments.
using System;

namespace Infragistics.Win.UltraWinTabControl
{
    public class SelectedTabChangedEventArgs : EventArgs
    {
        public SelectedTabChangedEventArgs(UltraTab tab)
        {
            Tab = tab;
        }

        public UltraTab Tab { get; }
    }

    public delegate void SelectedTabChangedEventHandler(object sender, SelectedTabChangedEventArgs e);
}

namespace Infragistics.Win.UltraWinTabs
{
    public enum TabLayoutStyle
    {
        SingleRowAutoSize,
        SingleRowFixed,
        SingleRowSizeToFit,
        SingleRowCompressed,
        MultiRowAutoSize,
        MultiRowFixed,
        MultiRowSizeToFit,
    }
}

namespace Infragistics.Win.UltraWinTabControl
{
    public partial class UltraTab
    {
        /// <summary>The tab's place among its control's tabs.</summary>
        public int Index
        {
            get { return Owner == null ? -1 : Owner.Tabs.IndexOf(this); }
        }
    }

    public partial class UltraTabControl
    {
        public DefaultableBoolean UseOsThemes { get; set; }
        public UltraWinTabs.TabLayoutStyle TabLayoutStyle { get; set; }

        /// <summary>The tab that has the focus: the selected one.</summary>
        public UltraTab ActiveTab
        {
            get { return SelectedTab; }
            set { SelectedTab = value; }
        }
    }
}
