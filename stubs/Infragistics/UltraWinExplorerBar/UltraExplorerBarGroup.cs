// Stand-in for Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup and its collection
// (Infragistics NetAdvantage, not served): a titled group of items, shown as a top node of the bar's
// tree.
using System.Collections;
using System.Collections.Generic;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public class UltraExplorerBarGroup
    {
        public UltraExplorerBarGroup()
        {
            Items = new UltraExplorerBarItemsCollection(this);
        }

        public UltraExplorerBarGroup(string key) : this()
        {
            Key = key;
        }

        public string Key { get; set; }
        public string Text { get; set; }
        public object Tag { get; set; }
        public UltraExplorerBarItemsCollection Items { get; }
        public UltraExplorerBarGroupSettings Settings { get; } = new UltraExplorerBarGroupSettings();
        public UltraExplorerBarItemSettings ItemSettings { get; } = new UltraExplorerBarItemSettings();
        internal UltraExplorerBar ExplorerBar { get; set; }
    }

    public class UltraExplorerBarGroupSettings
    {
        public DefaultableBoolean AllowDrag { get; set; }
        public DefaultableBoolean AllowItemDrop { get; set; }
        public DefaultableBoolean AllowEdit { get; set; }
        public ItemSortType ItemSort { get; set; }
    }

    public class UltraExplorerBarGroupsCollection : IEnumerable<UltraExplorerBarGroup>
    {
        private readonly UltraExplorerBar m_bar;
        private readonly List<UltraExplorerBarGroup> m_groups = new List<UltraExplorerBarGroup>();

        internal UltraExplorerBarGroupsCollection(UltraExplorerBar bar)
        {
            m_bar = bar;
        }

        public int Count
        {
            get { return m_groups.Count; }
        }

        public UltraExplorerBarGroup this[int index]
        {
            get { return m_groups[index]; }
        }

        /// <summary>
        /// A key that no group has gives null in this stub, where Infragistics throws; if keys
        /// repeat, the first group added is the one found.
        /// </summary>
        public UltraExplorerBarGroup this[string key]
        {
            get { return m_groups.Find(g => g.Key == key); }
        }

        /// <summary>
        /// Unlike Infragistics, which rejects a key already in the collection, this stub adds any
        /// group whatever its key, so duplicate keys can coexist.
        /// </summary>
        public UltraExplorerBarGroup Add(UltraExplorerBarGroup group)
        {
            group.ExplorerBar = m_bar;
            m_groups.Add(group);
            m_bar.Rebuild();
            return group;
        }

        public void AddRange(UltraExplorerBarGroup[] groups)
        {
            foreach (UltraExplorerBarGroup group in groups)
                Add(group);
        }

        public void Clear()
        {
            foreach (UltraExplorerBarGroup group in m_groups)
                group.ExplorerBar = null;
            m_groups.Clear();
            m_bar.Rebuild();
        }

        public IEnumerator<UltraExplorerBarGroup> GetEnumerator()
        {
            return m_groups.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
