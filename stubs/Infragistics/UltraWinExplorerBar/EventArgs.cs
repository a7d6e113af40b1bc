// Stand-in for the event arguments, delegates and enums of Infragistics.Win.UltraWinExplorerBar
// (Infragistics NetAdvantage, not served).
using System;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public enum UltraExplorerBarStyle { Listbar, ExplorerBar, OutlookNavigationPane, Toolbox, VisualStudio2005Toolbox }

    public enum UltraExplorerBarViewStyle { Default, XP, Office2003, VisualStudio2005, Office2007 }

    public enum ItemSortType { Default, None, Ascending, Descending }

    public enum ItemDragStyle { Default, None, Move, Copy }

    public enum ClickArea { None, Group, Item }

    public class ItemEventArgs : EventArgs
    {
        public ItemEventArgs(UltraExplorerBarItem item)
        {
            Item = item;
        }

        public UltraExplorerBarItem Item { get; }
    }

    public class CancelableItemEventArgs : ItemEventArgs
    {
        public CancelableItemEventArgs(UltraExplorerBarItem item) : base(item)
        {
        }

        public bool Cancel { get; set; }
    }

    public class CancelableContextMenuInitializingEventArgs : EventArgs
    {
        public CancelableContextMenuInitializingEventArgs(ClickArea clickArea, UltraExplorerBarGroup group,
            UltraExplorerBarItem item, ContextMenu contextMenu)
        {
            ClickArea = clickArea;
            Group = group;
            Item = item;
            ContextMenu = contextMenu;
        }

        public ClickArea ClickArea { get; }
        public UltraExplorerBarGroup Group { get; }
        public UltraExplorerBarItem Item { get; }
        public ContextMenu ContextMenu { get; }
        public bool Cancel { get; set; }
    }

    public delegate void ActiveItemChangingEventHandler(object sender, CancelableItemEventArgs e);
    public delegate void ActiveItemChangedEventHandler(object sender, ItemEventArgs e);
    public delegate void ContextMenuInitializingEventHandler(object sender, CancelableContextMenuInitializingEventArgs e);
    public delegate void ItemAddingEventHandler(object sender, CancelableItemEventArgs e);
    public delegate void ItemAddedEventHandler(object sender, ItemEventArgs e);
    public delegate void ItemClickEventHandler(object sender, ItemEventArgs e);
    public delegate void ItemEnteringEditModeEventHandler(object sender, CancelableItemEventArgs e);
    public delegate void ItemEnteredEditModeEventHandler(object sender, ItemEventArgs e);
    public delegate void ItemExitedEditModeEventHandler(object sender, ItemEventArgs e);
    public delegate void ItemRemovedEventHandler(object sender, ItemEventArgs e);
}
