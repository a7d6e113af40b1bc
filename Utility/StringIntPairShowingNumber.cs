using System;

namespace Utility
{
    /// <summary>A name with a count; sorts by the name and shows as "name (count)".</summary>
    public class StringIntPairShowingNumber : IComparable
    {
        public string m_str;
        public int m_no;

        public StringIntPairShowingNumber(string str, int no)
        {
            m_str = str;
            m_no = no;
        }

        public int CompareTo(object obj)
        {
            return String.Compare(m_str, ((StringIntPairShowingNumber)obj).m_str, StringComparison.CurrentCulture);
        }

        public override string ToString()
        {
            return String.Format("{0} ({1:n0})", m_str, m_no);
        }
    }
}
