using System;
using System.Threading;

namespace Utility
{
    /// <summary>
    /// A worker thread and the stop flag its loop polls. The caller assigns m_thread before Start;
    /// Stop sets the flag and cuts short any Delay the worker is sleeping in, without waiting for it.
    /// </summary>
    public class RALRAREXThreadManagment
    {
        public Thread m_thread;
        public bool m_bStop;
        public int m_iDelay;

        private readonly string m_name;
        private readonly ManualResetEvent m_stopEvent = new ManualResetEvent(false);

        public RALRAREXThreadManagment(string name)
        {
            m_name = name;
        }

        public bool IsAlive
        {
            get { return m_thread != null && m_thread.IsAlive; }
        }

        public void Start()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_bStop = false;
                m_stopEvent.Reset();
                if (m_thread.Name == null)
                    m_thread.Name = m_name;
                m_thread.Start();
            }
        }

        public void Stop()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_bStop = true;
                m_stopEvent.Set();
            }
        }

        public void Delay()
        {
            Delay(m_iDelay);
        }

        public void Delay(int ms)
        {
            m_stopEvent.WaitOne(ms);
        }

        public void DelayInSeconds(int s)
        {
            Delay(s * 1000);
        }
    }
}
