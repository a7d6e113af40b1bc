using System;
using System.Collections.Generic;
using System.IO;
using System.Threading;

namespace Utility
{
    /// <summary>
    /// Deletes files that may still be locked: a file that can't be deleted at once is retried every
    /// few seconds, and a last time when the process exits.
    /// </summary>
    public static class DeleteWhenPossible
    {
        private static readonly object s_lock = new object();
        private static readonly List<string> s_files = new List<string>();
        private static Timer s_timer;

        public static void AddFile(string path)
        {
            if (TryDelete(path))
                return;
            lock (s_lock)
            {
                s_files.Add(path);
                if (s_timer == null)
                {
                    s_timer = new Timer(state => DeletePending(), null, 5000, 5000);
                    AppDomain.CurrentDomain.ProcessExit += (sender, e) => DeletePending();
                }
            }
        }

        private static void DeletePending()
        {
            lock (s_lock)
            {
                s_files.RemoveAll(TryDelete);
            }
        }

        private static bool TryDelete(string path)
        {
            try
            {
                if (File.Exists(path))
                    File.Delete(path);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
