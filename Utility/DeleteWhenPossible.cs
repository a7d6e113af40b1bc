using System;
using System.Collections.Generic;
using System.IO;
using System.Threading;

namespace Utility
{
    /// <summary>
    /// Deletes files that may still be open (such as a SQLite database just closed): each file is
    /// tried now, then again every 10 seconds and when the process exits, until it is gone.
    /// </summary>
    public static class DeleteWhenPossible
    {
        private static readonly List<string> s_files = new List<string>();
        private static Timer s_timer;

        public static void AddFile(string path)
        {
            lock (s_files)
            {
                s_files.Add(path);
                if (s_timer == null)
                {
                    s_timer = new Timer(delegate { DeleteFiles(); }, null, 10000, 10000);
                    AppDomain.CurrentDomain.ProcessExit += delegate { DeleteFiles(); };
                }
            }
            DeleteFiles();
        }

        private static void DeleteFiles()
        {
            lock (s_files)
            {
                s_files.RemoveAll(path =>
                {
                    try
                    {
                        File.Delete(path);
                        return true;
                    }
                    catch (Exception)
                    {
                        return false;
                    }
                });
            }
        }
    }
}
