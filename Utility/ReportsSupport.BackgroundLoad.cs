using System.Threading;

namespace Utility
{
    public static partial class ReportsSupport
    {
        public static bool m_bReportsLoaded;
        public static Thread m_loadThread;

        /// <summary>Reads the report definitions of the folder on a thread (m_loadThread); m_bReportsLoaded is set when done.</summary>
        public static void LoadReports(string reportsPath)
        {
            m_bReportsLoaded = false;
            m_loadThread = new Thread(() =>
            {
                RefreshReports(reportsPath);
                m_bReportsLoaded = true;
            }) { IsBackground = true, Name = "LoadReports" };
            m_loadThread.Start();
        }
    }
}
