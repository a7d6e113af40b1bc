using System;
using TracerX;

namespace Utility
{
    /// <summary>
    /// The product's logger: one TracerX logger for the whole process. Log.InfoCall opens a call
    /// scope that logs its exit when disposed.
    /// </summary>
    public static class RALRAREXLog
    {
        public static class Log
        {
            private static readonly Logger s_logger = new Logger("FileSure");

            public static Logger.CallEnder InfoCall()
            {
                return s_logger.InfoCall();
            }

            public static Logger.CallEnder InfoCall(string methodName)
            {
                return s_logger.InfoCall(methodName);
            }

            public static void Info(params object[] args)
            {
                s_logger.Info(args);
            }

            public static void Error(params object[] args)
            {
                s_logger.Error(args);
            }
        }

        public static void Info(object text)
        {
            Log.Info(text);
        }

        public static void Error(object exceptionOrText)
        {
            Log.Error(exceptionOrText);
        }
    }
}
