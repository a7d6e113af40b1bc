// Stand-in for Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem and its collection
// (Infragistics NetAdvantage, not served): an entry of a group, shown as a node of the bar's tree.
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public class UltraExplorerBarItem
    {
        private string m_text;
        internal TreeNode m_node;

        public UltraExplorerBarItem()
        {
        }

        public UltraExplorerBarItem(string key)
        {
            Key = key;
        }

        public string Key { get; set; }
        public object Tag { get; set; }
        public bool Checked { get; set; }
        public UltraExplorerBarGroup Group { get; internal set; }
        public UltraExplorerBarItemSettings Settings { get; } = new UltraExplorerBarItemSettings();

        public string Text
        {
            get { return m_text; }
            set
            {
                m_text = value;
                if (m_node != null)
                    m_node.Text = value;
            }
        }

        internal UltraExplorerBar ExplorerBar
        {
            get { return Group?.ExplorerBar; }
        }
    }

    public class UltraExplorerBarItemSettings
    {
        public ItemDragStyle AllowDragMove { get; set; }
        public DefaultableBoolean AllowEdit { get; set; }
        public AppearancesSmall AppearancesSmall { get; } = new AppearancesSmall();
    }

    public class AppearancesSmall
    {
        public Appearance Appearance { get; set; } = new Appearance();
    }

    public class UltraExplorerBarItemsCollection : IEnumerable<UltraExplorerBarItem>
    {
        private readonly UltraExplorerBarGroup m_group;
        private readonly List<UltraExplorerBarItem> m_items = new List<UltraExplorerBarItem>();

        internal UltraExplorerBarItemsCollection(UltraExplorerBarGroup group)
        {
            m_group = group;
        }

        public int Count
        {
            get { return m_items.Count; }
        }

        public UltraExplorerBarItem this[int index]
        {
            get { return m_items[index]; }
        }

        /// <summary>
        /// A key that no item has gives null in this stub, where Infragistics throws; Exists relies
        /// on that null, and if keys repeat, the first item added is found.
        /// </summary>
        public UltraExplorerBarItem this[string key]
        {
            get { return m_items.Find(i => i.Key == key); }
        }

        public bool Exists(string key)
        {
            return this[key] != null;
        }

        public UltraExplorerBarItem Add()
        {
            return Add(new UltraExplorerBarItem());
        }

        public UltraExplorerBarItem Add(string key)
        {
            return Add(new UltraExplorerBarItem(key));
        }

        /// <summary>
        /// In a group on a bar, ItemAdding may cancel the add (the result is then null) and
        /// ItemAdded follows it.
        /// </summary>
        public UltraExplorerBarItem Add(UltraExplorerBarItem item)
        {
            // Unlike Infragistics, which rejects a key already in the collection, this stub adds
            // an item whatever its key.
            UltraExplorerBar bar = m_group.ExplorerBar;
            if (bar != null && !bar.OnItemAdding(item))
                return null;
            item.Group = m_group;
            m_items.Add(item);
            if (bar != null)
            {
                bar.Rebuild();
                bar.OnItemAdded(item);
            }
            return item;
        }

        public void AddRange(UltraExplorerBarItem[] items)
        {
            foreach (UltraExplorerBarItem item in items)
                Add(item);
        }

        public void Remove(UltraExplorerBarItem item)
        {
            if (!m_items.Remove(item))
                return;
            UltraExplorerBar bar = m_group.ExplorerBar;
            if (bar != null)
            {
                bar.Rebuild();
                bar.OnItemRemoved(item);
            }
            item.Group = null;
        }

        public void Clear()
        {
            m_items.Clear();
            m_group.ExplorerBar?.Rebuild();
        }

        public IEnumerator<UltraExplorerBarItem> GetEnumerator()
        {
            return m_items.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
