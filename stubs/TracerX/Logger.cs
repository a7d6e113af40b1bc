// Stand-in for TracerX.Logger (TracerX is not served): a named logger that appends its lines to one
// text file, and the CallEnder that logs the end of a call scope when it is disposed.
using System;
using System.Diagnostics;
using System.IO;
using System.Threading;

namespace TracerX
{
    public class Logger
    {
        private static readonly object s_fileLock = new object();
        private readonly string m_name;

        /// <summary>The log file every logger of this process appends to.</summary>
        public static string LogFile = Path.Combine(Path.GetTempPath(),
            Path.GetFileNameWithoutExtension(AppDomain.CurrentDomain.FriendlyName) + ".tx1.log");

        public Logger(string name)
        {
            m_name = name;
        }

        public void Info(params object[] args)
        {
            Write("Info", string.Concat(args));
        }

        public void Error(params object[] args)
        {
            Write("Error", string.Concat(args));
        }

        /// <summary>Logs entry to the calling method (or the given name); disposing the result logs the exit.</summary>
        public CallEnder InfoCall(string methodName = null)
        {
            if (methodName == null)
            {
                var method = new StackTrace(2, false).GetFrame(0)?.GetMethod();
                methodName = method == null ? "?" : method.DeclaringType?.Name + "." + method.Name;
            }
            Write("Info", methodName + " entered");
            return new CallEnder(this, methodName);
        }

        private void Write(string level, string text)
        {
            string line = string.Format("{0:yyyy-MM-dd HH:mm:ss.fff} {1,-5} [{2}] {3} {4}", DateTime.Now, level,
                Thread.CurrentThread.ManagedThreadId, m_name, text);
            lock (s_fileLock)
            {
                try
                {
                    File.AppendAllText(LogFile, line + Environment.NewLine);
                }
                catch (IOException)
                {
                }
            }
        }

        public class CallEnder : IDisposable
        {
            private readonly Logger m_logger;
            private readonly string m_method;
            private bool m_ended;

            internal CallEnder(Logger logger, string method)
            {
                m_logger = logger;
                m_method = method;
            }

            public void Dispose()
            {
                if (m_ended)
                    return;
                m_ended = true;
                m_logger.Write("Info", m_method + " exiting");
            }
        }
    }
}
