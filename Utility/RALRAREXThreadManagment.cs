using System;
using System.Threading;

namespace Utility
{
    /// <summary>
    /// A worker thread with a stop flag that its loop checks, and delays that end early when the
    /// thread is asked to stop.
    /// </summary>
    public partial class RALRAREXThreadManagment
    {
        public Thread m_thread;
        private volatile bool m_bStopFlag;

        /// <summary>Set to ask the thread's loop to end (a property, so that VB callers can use it).</summary>
        public bool m_bStop { get { return m_bStopFlag; } set { m_bStopFlag = value; } }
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
            m_bStop = false;
            m_stopEvent.Reset();
            m_thread.Name = m_name;
            // A worker never keeps the program alive once its windows are gone (under Mono an
            // Application.Exit during a form's Load raises no FormClosed, where its owner stops it).
            m_thread.IsBackground = true;
            m_thread.Start();
        }

        /// <summary>Asks the thread to stop; its loop ends at its next check of m_bStop.</summary>
        public void Stop()
        {
            m_bStop = true;
            m_stopEvent.Set();
        }

        /// <summary>Waits m_iDelay milliseconds, or less when Stop is called meanwhile.</summary>
        public void Delay()
        {
            Delay(m_iDelay);
        }

        public void Delay(int ms)
        {
            m_stopEvent.WaitOne(ms);
        }

        /// <summary>Waits the given seconds, or less when Stop is called meanwhile.</summary>
        public void DelayInSeconds(int seconds)
        {
            m_stopEvent.WaitOne(TimeSpan.FromSeconds(seconds));
        }
    }
}
