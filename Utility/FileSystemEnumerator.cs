using System;
using System.Collections.Generic;
using System.IO;

namespace Utility
{
    /// <summary>
    /// Walks the files of one or more folders (separated by ';'), and their subfolders when asked to.
    /// Folders that can't be listed are passed over; links to folders are not followed.
    /// </summary>
    public class FileSystemEnumerator : IDisposable
    {
        private readonly string[] m_paths;
        private readonly bool m_bRecurse;
        private bool m_bDisposed;

        public FileSystemEnumerator(string paths, bool recurse)
        {
            m_paths = paths.Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries);
            m_bRecurse = recurse;
        }

        /// <summary>
        /// The files, found as the caller asks for them; a subfolder is entered only when
        /// recurseIntoFolder gives true for its path.
        /// </summary>
        public IEnumerable<FileInfo> Matches(Func<string, bool> recurseIntoFolder)
        {
            Stack<string> folders = new Stack<string>();
            for (int i = m_paths.Length - 1; i >= 0; i--)
            {
                folders.Push(m_paths[i].Trim());
            }

            while (folders.Count > 0 && !m_bDisposed)
            {
                string folder = folders.Pop();

                string[] files;
                string[] subFolders;
                try
                {
                    files = Directory.GetFiles(folder);
                    subFolders = m_bRecurse ? Directory.GetDirectories(folder) : new string[0];
                }
                catch (Exception e)
                {
                    RALRAREXLog.Log.Error("Can't list " + folder + ": " + e.Message);
                    continue;
                }

                foreach (string file in files)
                {
                    yield return new FileInfo(file);
                }

                for (int i = subFolders.Length - 1; i >= 0; i--)
                {
                    bool bLink;
                    try
                    {
                        bLink = (File.GetAttributes(subFolders[i]) & FileAttributes.ReparsePoint) != 0;
                    }
                    catch (Exception)
                    {
                        continue;
                    }
                    if (!bLink && recurseIntoFolder(subFolders[i]))
                    {
                        folders.Push(subFolders[i]);
                    }
                }
            }
        }

        public void Dispose()
        {
            m_bDisposed = true;
        }
    }
}
