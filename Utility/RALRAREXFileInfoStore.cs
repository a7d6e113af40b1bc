using System;
using System.IO;

namespace Utility
{
    /// <summary>The size and times of a file, read once when it is made; throws when the file can't be read.</summary>
    public class RALRAREXFileInfoStore
    {
        public string FullName { get; private set; }
        public long FileSize { get; private set; }
        public DateTime CreationTime { get; private set; }
        public DateTime LastAccessTime { get; private set; }
        public DateTime LastWriteTime { get; private set; }

        public RALRAREXFileInfoStore(string fullPath)
        {
            FileInfo fi = new FileInfo(fullPath);
            FullName = fi.FullName;
            FileSize = fi.Length;
            CreationTime = fi.CreationTime;
            LastAccessTime = fi.LastAccessTime;
            LastWriteTime = fi.LastWriteTime;
        }
    }
}
