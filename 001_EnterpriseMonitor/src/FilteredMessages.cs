/*
 * A named, serializable filtered view over the message list: DataFilter decides which messages
 * belong, and the view keeps the list positions of those that matched. Positions and the highest
 * position seen are not serialized, so after deserialization the list is null until LoadComplete
 * or ResetHighWater recreates it, and ToString shows the count or a placeholder accordingly.
 */
using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using Utility;

namespace EnterpriseMonitor
{
    [Serializable]
    public class FilteredMessages: ViewConfig
    {
        public FilterSetOr DataFilter { get; set; }
        public int ImageIndex { get; set; } 

        [NonSerialized]
        private List<int> m_indexes;
        [NonSerialized]
        private int m_highWater;

        public List<int> ItemIndexes { get { return m_indexes; } }
        public int HiWaterMark { get { return m_highWater; } }

        /// <summary>
        /// Each new view gets a fresh GUID as its ID and an empty OR filter set.
        /// </summary>
        public FilteredMessages()
        {
            ID = System.Guid.NewGuid().ToString();
            DataFilter = new FilterSetOr();
            m_indexes = new List<int>();
            m_highWater = -1;
        }

        /// <summary>
        /// Restarts index tracking from nothing, recreating the list if deserialization left it
        /// null.
        /// </summary>
        public void ResetHighWater()
        {
            m_highWater = -1;
            if (m_indexes == null)
                m_indexes = new List<int>();
            m_indexes.Clear();
            
        }

        // The live feed and the catch-up thread can both offer the newest message; it is counted once.
        [MethodImpl(MethodImplOptions.Synchronized)]
        public bool NewMessage(Dictionary<string, string> dic, int index)
        {
            // The high-water mark moves even when the message is rejected or repeated. The repeat
            // test looks only at the last stored index: with indexes [3, 7], offering 7 again
            // returns true without running the filter.
            m_highWater = index;
            if (m_indexes != null && m_indexes.Count > 0 && m_indexes[m_indexes.Count - 1] == index)
                return true;
            if (DataFilter.Compare(dic))
            {
                if (m_indexes == null)
                    m_indexes = new List<int>();
                m_indexes.Add(index);
                return true;
            }
            return false;
        }

        public void LoadComplete()
        {
            if (m_indexes == null)
                m_indexes = new List<int>();
        }

        public override string ToString()
        {
            if (m_indexes != null)
                return String.Format("{0} ({1:n0})", Name, m_indexes.Count);
            return String.Format("{0} (???)", Name);
        }
    }
}
