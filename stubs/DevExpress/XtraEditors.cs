// Stand-in for DevExpress.XtraEditors.CheckedListBoxControl, the FileSure console's (006) rule list:
// a WinForms CheckedListBox whose items are CheckedListBoxItems holding the values added, with the
// ItemChecking event (cancellable, before a check changes) and ItemCheck (the new state).
using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Controls
{
    public class CheckedListBoxItem
    {
        public CheckedListBoxItem(object value, bool isChecked)
        {
            Value = value;
            CheckState = isChecked ? CheckState.Checked : CheckState.Unchecked;
        }

        public object Value { get; set; }
        public CheckState CheckState { get; set; }

        public override string ToString()
        {
            return Value?.ToString() ?? "";
        }
    }

    public class ItemCheckingEventArgs : EventArgs
    {
        public ItemCheckingEventArgs(int index, CheckState newValue, CheckState oldValue)
        {
            Index = index;
            NewValue = newValue;
            OldValue = oldValue;
        }

        public int Index { get; }
        public CheckState NewValue { get; set; }
        public CheckState OldValue { get; }
        public bool Cancel { get; set; }
    }

    public delegate void ItemCheckingEventHandler(object sender, ItemCheckingEventArgs e);

    public class ItemCheckEventArgs : EventArgs
    {
        public ItemCheckEventArgs(int index, CheckState state)
        {
            Index = index;
            State = state;
        }

        public int Index { get; }
        public CheckState State { get; }
    }

    public delegate void ItemCheckEventHandler(object sender, ItemCheckEventArgs e);
}

namespace DevExpress.XtraEditors
{
    public class CheckedListBoxItemCollection : IEnumerable
    {
        private readonly CheckedListBox.ObjectCollection m_items;
        private readonly CheckedListBoxControl m_owner;

        internal CheckedListBoxItemCollection(CheckedListBoxControl owner, CheckedListBox.ObjectCollection items)
        {
            m_owner = owner;
            m_items = items;
        }

        public int Count
        {
            get { return m_items.Count; }
        }

        public CheckedListBoxItem this[int index]
        {
            get { return (CheckedListBoxItem)m_items[index]; }
        }

        public int Add(object value, bool isChecked)
        {
            // Adding an item checked raises no check events.
            m_owner.m_bAdding = true;
            try
            {
                return m_items.Add(new CheckedListBoxItem(value, isChecked), isChecked);
            }
            finally
            {
                m_owner.m_bAdding = false;
            }
        }

        public int Add(object value)
        {
            return Add(value, false);
        }

        public void Clear()
        {
            m_items.Clear();
        }

        /// <summary>The index of the item, or of the item holding the value; -1 when there is none.</summary>
        public int IndexOf(object itemOrValue)
        {
            for (int i = 0; i < m_items.Count; i++)
            {
                var item = (CheckedListBoxItem)m_items[i];
                if (ReferenceEquals(item, itemOrValue) || Equals(item.Value, itemOrValue))
                    return i;
            }
            return -1;
        }

        public IEnumerator GetEnumerator()
        {
            return m_items.GetEnumerator();
        }
    }

    public class CheckedListBoxControl : CheckedListBox, System.ComponentModel.ISupportInitialize
    {
        private SortOrder m_sortOrder = SortOrder.None;
        internal bool m_bAdding;

        public CheckedListBoxControl()
        {
            CheckOnClick = true;
            Items = new CheckedListBoxItemCollection(this, base.Items);
        }

        public new CheckedListBoxItemCollection Items { get; }

        public new event Controls.ItemCheckEventHandler ItemCheck;

        public event ItemCheckingEventHandler ItemChecking;

        public SortOrder SortOrder
        {
            get { return m_sortOrder; }
            set
            {
                m_sortOrder = value;
                // WinForms Sorted only sorts ascending, so Descending orders the items the same
                // way as Ascending here, unlike DevExpress, which reverses the order.
                Sorted = value != SortOrder.None;
            }
        }

        /// <summary>
        /// BeginInit and EndInit are empty, so nothing is deferred here, unlike DevExpress, which
        /// holds back updates between the two calls.
        /// </summary>
        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        /// <summary>The CheckedListBoxItem at the index.</summary>
        public object GetItem(int index)
        {
            return index >= 0 && index < Items.Count ? Items[index] : null;
        }

        /// <summary>The selected CheckedListBoxItem; set to an item or to the value of one.</summary>
        public new object SelectedItem
        {
            get { return base.SelectedItem; }
            set { SelectedIndex = Items.IndexOf(value); }
        }

        public new int IndexFromPoint(Point p)
        {
            int index = base.IndexFromPoint(p);
            return index == ListBox.NoMatches ? -1 : index;
        }

        protected override void OnItemCheck(System.Windows.Forms.ItemCheckEventArgs ice)
        {
            if (m_bAdding)
            {
                base.OnItemCheck(ice);
                return;
            }
            var checking = new ItemCheckingEventArgs(ice.Index, ice.NewValue, ice.CurrentValue);
            ItemChecking?.Invoke(this, checking);
            if (checking.Cancel)
            {
                ice.NewValue = ice.CurrentValue;
                return;
            }
            ice.NewValue = checking.NewValue;
            base.OnItemCheck(ice);
            ((CheckedListBoxItem)base.Items[ice.Index]).CheckState = ice.NewValue;
            // WinForms raises OnItemCheck before it commits the new state. ItemCheck handlers that
            // read GetItemCheckState or CheckedItems therefore still see the old value, unlike
            // DevExpress, whose ItemCheck follows the change. Only the item's CheckState already
            // holds the new value.
            if (ice.NewValue != ice.CurrentValue)
                ItemCheck?.Invoke(this, new Controls.ItemCheckEventArgs(ice.Index, ice.NewValue));
        }
    }
}
