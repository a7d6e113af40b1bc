// Stand-in for Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar (Infragistics NetAdvantage, not
// served), built on a WinForms TreeView: each group is a top node and its items are the nodes under
// it (sorted by text where the group says so). Selecting an item makes it the active item;
// right-clicking a group or an item raises ContextMenuInitializing with the bar's menu for it
// ("Add Item" for a group; "Rename" and "Remove" for an item), which is then shown unless cancelled.
// SaveAsBinary/LoadFromBinary keep the groups and items with their keys, texts, settings and images,
// but not their Tags.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.Serialization.Formatters.Binary;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public class UltraExplorerBar : Control, ISupportInitialize
    {
        private readonly TreeView m_tree;
        private readonly ImageList m_images = new ImageList();
        private readonly Dictionary<Image, int> m_imageIndexes = new Dictionary<Image, int>();
        private readonly ContextMenu m_groupHeaderMenu = new ContextMenu();
        private readonly ContextMenu m_itemMenu = new ContextMenu();
        private ImageList m_imageListSmall;
        private UltraExplorerBarItem m_activeItem;
        private UltraExplorerBarGroup m_menuGroup;
        private UltraExplorerBarItem m_menuItem;
        private UltraExplorerBarItem m_editItem;
        private bool m_bRebuilding;

        public UltraExplorerBar()
        {
            Groups = new UltraExplorerBarGroupsCollection(this);
            // The tree gets no drag handling, so items cannot be dragged; AllowDrag, AllowItemDrop
            // and AllowDragMove are only stored and saved, whereas Infragistics lets items be
            // moved or copied by dragging where they allow it.
            m_tree = new TreeView
            {
                Dock = DockStyle.Fill,
                HideSelection = false,
                ImageList = m_images,
                ShowRootLines = false,
            };
            m_tree.AfterSelect += Tree_AfterSelect;
            m_tree.NodeMouseClick += Tree_NodeMouseClick;
            m_tree.AfterLabelEdit += Tree_AfterLabelEdit;
            Controls.Add(m_tree);
            ResetGroupHeaderContextMenu();
            ResetItemContextMenu();
        }

        /// <summary>
        /// These four are only held: the tree looks the same whatever Style or ViewStyle is set,
        /// unlike Infragistics, which draws the bar by them.
        /// </summary>
        public int ColumnSpacing { get; set; }
        public int GroupSpacing { get; set; }
        public UltraExplorerBarStyle Style { get; set; }
        public UltraExplorerBarViewStyle ViewStyle { get; set; }
        public UltraExplorerBarGroupsCollection Groups { get; }
        public UltraExplorerBarItemSettings ItemSettings { get; } = new UltraExplorerBarItemSettings();

        public ImageList ImageListSmall
        {
            get { return m_imageListSmall; }
            set
            {
                m_imageListSmall = value;
                m_images.Images.Clear();
                m_imageIndexes.Clear();
                if (value != null)
                {
                    m_images.ImageSize = value.ImageSize;
                    foreach (Image image in value.Images)
                        m_images.Images.Add(image);
                }
                Rebuild();
            }
        }

        /// <summary>Setting it raises ActiveItemChanging, which may cancel the change, then ActiveItemChanged.</summary>
        public UltraExplorerBarItem ActiveItem
        {
            get { return m_activeItem; }
            set
            {
                if (value == m_activeItem)
                    return;
                if (m_activeItem != null)
                {
                    var changing = new CancelableItemEventArgs(m_activeItem);
                    ActiveItemChanging?.Invoke(this, changing);
                    if (changing.Cancel)
                    {
                        SelectNode(m_activeItem);
                        return;
                    }
                }
                m_activeItem = value;
                SelectNode(value);
                ActiveItemChanged?.Invoke(this, new ItemEventArgs(value));
            }
        }

        public event ActiveItemChangingEventHandler ActiveItemChanging;
        public event ActiveItemChangedEventHandler ActiveItemChanged;
        public event ContextMenuInitializingEventHandler ContextMenuInitializing;
        public event ItemAddingEventHandler ItemAdding;
        public event ItemAddedEventHandler ItemAdded;
        public event ItemClickEventHandler ItemClick;
        public event ItemEnteringEditModeEventHandler ItemEnteringEditMode;
        public event ItemEnteredEditModeEventHandler ItemEnteredEditMode;
        public event ItemExitedEditModeEventHandler ItemExitedEditMode;
        public event ItemRemovedEventHandler ItemRemoved;

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        public void ResetGroupHeaderContextMenu()
        {
            m_groupHeaderMenu.MenuItems.Clear();
            m_groupHeaderMenu.MenuItems.Add(new MenuItem("Add Item", (s, e) => m_menuGroup?.Items.Add()));
        }

        public void ResetItemContextMenu()
        {
            m_itemMenu.MenuItems.Clear();
            m_itemMenu.MenuItems.Add(new MenuItem("Rename", (s, e) => BeginEdit(m_menuItem)));
            m_itemMenu.MenuItems.Add(new MenuItem("Remove", (s, e) => m_menuItem?.Group?.Items.Remove(m_menuItem)));
        }

        public void SaveAsBinary(string fileName)
        {
            var layout = new BarLayout { ItemImage = Persistable(ItemSettings.AppearancesSmall.Appearance.Image) };
            foreach (UltraExplorerBarGroup group in Groups)
            {
                var groupLayout = new GroupLayout
                {
                    Key = group.Key,
                    Text = group.Text,
                    AllowDrag = group.Settings.AllowDrag,
                    AllowItemDrop = group.Settings.AllowItemDrop,
                    AllowEdit = group.Settings.AllowEdit,
                    ItemSort = group.Settings.ItemSort,
                    ItemImage = Persistable(group.ItemSettings.AppearancesSmall.Appearance.Image),
                };
                foreach (UltraExplorerBarItem item in group.Items)
                    groupLayout.Items.Add(new ItemLayout
                    {
                        Key = item.Key,
                        Text = item.Text,
                        Checked = item.Checked,
                        AllowDragMove = item.Settings.AllowDragMove,
                        AllowEdit = item.Settings.AllowEdit,
                        Image = Persistable(item.Settings.AppearancesSmall.Appearance.Image),
                    });
                layout.Groups.Add(groupLayout);
            }
            // The file holds this stub's own private layout classes through BinaryFormatter, so
            // Infragistics cannot read it, and a file that Infragistics wrote cannot be loaded
            // here.
            using (FileStream fs = File.Create(fileName))
                new BinaryFormatter().Serialize(fs, layout);
        }

        /// <summary>Replaces the groups with those SaveAsBinary wrote; no events are raised.</summary>
        public void LoadFromBinary(string fileName)
        {
            BarLayout layout;
            using (FileStream fs = File.OpenRead(fileName))
                layout = (BarLayout)new BinaryFormatter().Deserialize(fs);
            m_bRebuilding = true;
            try
            {
                Groups.Clear();
                ItemSettings.AppearancesSmall.Appearance.Image = layout.ItemImage;
                foreach (GroupLayout groupLayout in layout.Groups)
                {
                    var group = new UltraExplorerBarGroup(groupLayout.Key) { Text = groupLayout.Text };
                    group.Settings.AllowDrag = groupLayout.AllowDrag;
                    group.Settings.AllowItemDrop = groupLayout.AllowItemDrop;
                    group.Settings.AllowEdit = groupLayout.AllowEdit;
                    group.Settings.ItemSort = groupLayout.ItemSort;
                    group.ItemSettings.AppearancesSmall.Appearance.Image = groupLayout.ItemImage;
                    foreach (ItemLayout itemLayout in groupLayout.Items)
                    {
                        var item = new UltraExplorerBarItem(itemLayout.Key) { Text = itemLayout.Text, Checked = itemLayout.Checked };
                        item.Settings.AllowDragMove = itemLayout.AllowDragMove;
                        item.Settings.AllowEdit = itemLayout.AllowEdit;
                        item.Settings.AppearancesSmall.Appearance.Image = itemLayout.Image;
                        group.Items.Add(item);
                    }
                    Groups.Add(group);
                }
            }
            finally
            {
                m_bRebuilding = false;
            }
            Rebuild();
        }

        private static object Persistable(object image)
        {
            return image is int || image is Image ? image : null;
        }

        internal bool OnItemAdding(UltraExplorerBarItem item)
        {
            var e = new CancelableItemEventArgs(item);
            ItemAdding?.Invoke(this, e);
            return !e.Cancel;
        }

        internal void OnItemAdded(UltraExplorerBarItem item)
        {
            ItemAdded?.Invoke(this, new ItemEventArgs(item));
        }

        internal void OnItemRemoved(UltraExplorerBarItem item)
        {
            if (item == m_activeItem)
                m_activeItem = null;
            ItemRemoved?.Invoke(this, new ItemEventArgs(item));
        }

        /// <summary>Builds the tree again from the groups and items.</summary>
        internal void Rebuild()
        {
            if (m_bRebuilding)
                return;
            m_bRebuilding = true;
            try
            {
                m_tree.BeginUpdate();
                m_tree.Nodes.Clear();
                foreach (UltraExplorerBarGroup group in Groups)
                {
                    var groupNode = new TreeNode(group.Text ?? "") { Tag = group, NodeFont = new Font(m_tree.Font, FontStyle.Bold) };
                    groupNode.ImageIndex = groupNode.SelectedImageIndex = -1;
                    IEnumerable<UltraExplorerBarItem> items = group.Items;
                    if (group.Settings.ItemSort == ItemSortType.Ascending)
                        items = items.OrderBy(i => i.Text ?? "", StringComparer.CurrentCultureIgnoreCase);
                    else if (group.Settings.ItemSort == ItemSortType.Descending)
                        items = items.OrderByDescending(i => i.Text ?? "", StringComparer.CurrentCultureIgnoreCase);
                    foreach (UltraExplorerBarItem item in items)
                    {
                        var node = new TreeNode(item.Text ?? "") { Tag = item };
                        node.ImageIndex = node.SelectedImageIndex = ImageIndexOf(item);
                        item.m_node = node;
                        groupNode.Nodes.Add(node);
                    }
                    m_tree.Nodes.Add(groupNode);
                    // Every group is expanded again on each rebuild, whatever Style is; in
                    // Infragistics the Listbar style shows the items of one group at a time.
                    groupNode.Expand();
                }
                if (m_activeItem != null && m_activeItem.ExplorerBar != this)
                    m_activeItem = null;
                SelectNode(m_activeItem);
                m_tree.EndUpdate();
            }
            finally
            {
                m_bRebuilding = false;
            }
        }

        /// <summary>The item's image, else its group's, else the bar's: an index into ImageListSmall or an Image.</summary>
        private int ImageIndexOf(UltraExplorerBarItem item)
        {
            object image = item.Settings.AppearancesSmall.Appearance.Image
                ?? item.Group.ItemSettings.AppearancesSmall.Appearance.Image
                ?? ItemSettings.AppearancesSmall.Appearance.Image;
            if (image is int index)
                return index < m_images.Images.Count ? index : -1;
            if (image is Image picture)
            {
                if (!m_imageIndexes.TryGetValue(picture, out index))
                {
                    m_images.Images.Add(picture);
                    index = m_images.Images.Count - 1;
                    m_imageIndexes[picture] = index;
                }
                return index;
            }
            return -1;
        }

        private void SelectNode(UltraExplorerBarItem item)
        {
            bool wasRebuilding = m_bRebuilding;
            m_bRebuilding = true;
            m_tree.SelectedNode = item?.m_node;
            m_bRebuilding = wasRebuilding;
        }

        private void Tree_AfterSelect(object sender, TreeViewEventArgs e)
        {
            if (m_bRebuilding)
                return;
            if (e.Node?.Tag is UltraExplorerBarItem item)
                ActiveItem = item;
        }

        private void Tree_NodeMouseClick(object sender, TreeNodeMouseClickEventArgs e)
        {
            if (e.Button == MouseButtons.Left && e.Node.Tag is UltraExplorerBarItem clicked)
            {
                ItemClick?.Invoke(this, new ItemEventArgs(clicked));
                return;
            }
            if (e.Button != MouseButtons.Right)
                return;
            CancelableContextMenuInitializingEventArgs args;
            if (e.Node.Tag is UltraExplorerBarItem item)
            {
                m_menuItem = item;
                args = new CancelableContextMenuInitializingEventArgs(ClickArea.Item, item.Group, item, m_itemMenu);
            }
            else
            {
                m_menuGroup = (UltraExplorerBarGroup)e.Node.Tag;
                args = new CancelableContextMenuInitializingEventArgs(ClickArea.Group, m_menuGroup, null, m_groupHeaderMenu);
            }
            ContextMenuInitializing?.Invoke(this, args);
            if (!args.Cancel && args.ContextMenu.MenuItems.Count > 0)
                args.ContextMenu.Show(m_tree, e.Location);
        }

        /// <summary>Renames an item in place, where its settings and its group's allow editing.</summary>
        private void BeginEdit(UltraExplorerBarItem item)
        {
            if (item?.m_node == null || item.Settings.AllowEdit == DefaultableBoolean.False
                || item.Group.Settings.AllowEdit == DefaultableBoolean.False)
                return;
            var entering = new CancelableItemEventArgs(item);
            ItemEnteringEditMode?.Invoke(this, entering);
            if (entering.Cancel)
                return;
            m_editItem = item;
            m_tree.LabelEdit = true;
            item.m_node.BeginEdit();
            ItemEnteredEditMode?.Invoke(this, new ItemEventArgs(item));
        }

        private void Tree_AfterLabelEdit(object sender, NodeLabelEditEventArgs e)
        {
            UltraExplorerBarItem item = m_editItem;
            m_editItem = null;
            m_tree.LabelEdit = false;
            if (item == null)
                return;
            if (e.Label != null)
                item.Text = e.Label;
            ItemExitedEditMode?.Invoke(this, new ItemEventArgs(item));
        }

        [Serializable]
        private class BarLayout
        {
            public object ItemImage;
            public List<GroupLayout> Groups = new List<GroupLayout>();
        }

        [Serializable]
        private class GroupLayout
        {
            public string Key;
            public string Text;
            public DefaultableBoolean AllowDrag;
            public DefaultableBoolean AllowItemDrop;
            public DefaultableBoolean AllowEdit;
            public ItemSortType ItemSort;
            public object ItemImage;
            public List<ItemLayout> Items = new List<ItemLayout>();
        }

        [Serializable]
        private class ItemLayout
        {
            public string Key;
            public string Text;
            public bool Checked;
            public ItemDragStyle AllowDragMove;
            public DefaultableBoolean AllowEdit;
            public object Image;
        }
    }
}
