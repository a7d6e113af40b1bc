using System;
using System.Windows.Forms;

namespace Utility
{
    /// <summary>Shows the wait cursor until disposed, then puts back the cursor there was.</summary>
    public class RALRAREXWaitCursor : IDisposable
    {
        private readonly Cursor m_previous;

        public RALRAREXWaitCursor()
        {
            m_previous = Cursor.Current;
            Cursor.Current = Cursors.WaitCursor;
        }

        public void Dispose()
        {
            Cursor.Current = m_previous;
        }
    }
}
