using System;
using System.ComponentModel;
using System.IO;
using System.IO.MemoryMappedFiles;
using System.Runtime.InteropServices;
using System.Text;

namespace Utility
{
    /// <summary>
    /// Read access to a named shared-memory section that another process (the service) publishes.
    /// The text in it runs up to the first NUL byte. Under Mono, whose named sections don't reach
    /// another process, the section is the file named after it in the temp folder
    /// (Global\LocalSummaries is &lt;temp&gt;/Global_LocalSummaries).
    /// </summary>
    public class FileMapping
    {
        private const uint FILE_MAP_READ = 0x0004;

        [DllImport("kernel32.dll", CharSet = CharSet.Unicode, SetLastError = true, EntryPoint = "OpenFileMappingW")]
        private static extern IntPtr OpenFileMapping(uint dwDesiredAccess, bool bInheritHandle, string lpName);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern IntPtr MapViewOfFile(IntPtr hFileMappingObject, uint dwDesiredAccess, uint dwFileOffsetHigh, uint dwFileOffsetLow, UIntPtr dwNumberOfBytesToMap);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern bool UnmapViewOfFile(IntPtr lpBaseAddress);

        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern bool CloseHandle(IntPtr hObject);

        private IntPtr m_hMapping = IntPtr.Zero;
        private IntPtr m_pView = IntPtr.Zero;
        private MemoryMappedFile m_mappedFile;
        private MemoryMappedViewAccessor m_view;
        private int m_iSize;

        /// <summary>Opens the section and maps up to size bytes of it; throws when there is no such section.</summary>
        public void Attach(string name, uint size)
        {
            Detach();
            if (UsefulFunctions.IsWindows)
            {
                m_hMapping = OpenFileMapping(FILE_MAP_READ, false, name);
                if (m_hMapping == IntPtr.Zero)
                    throw new Win32Exception();
                m_pView = MapViewOfFile(m_hMapping, FILE_MAP_READ, 0, 0, new UIntPtr(size));
                if (m_pView == IntPtr.Zero)
                {
                    Win32Exception error = new Win32Exception();
                    Detach();
                    throw error;
                }
                m_iSize = (int)size;
            }
            else
            {
                string file = Path.Combine(Path.GetTempPath(), name.Replace('\\', '_'));
                m_iSize = (int)Math.Min(size, new FileInfo(file).Length);
                m_mappedFile = MemoryMappedFile.CreateFromFile(file, FileMode.Open, null, 0, MemoryMappedFileAccess.Read);
                m_view = m_mappedFile.CreateViewAccessor(0, m_iSize, MemoryMappedFileAccess.Read);
            }
        }

        /// <summary>The text of the attached section, up to its first NUL byte.</summary>
        public string ReadEntireFile()
        {
            byte[] bytes = new byte[m_iSize];
            if (m_pView != IntPtr.Zero)
                Marshal.Copy(m_pView, bytes, 0, m_iSize);
            else
                m_view.ReadArray(0, bytes, 0, m_iSize);
            int end = Array.IndexOf(bytes, (byte)0);
            return Encoding.Default.GetString(bytes, 0, end < 0 ? m_iSize : end);
        }

        public void Detach()
        {
            if (m_pView != IntPtr.Zero)
                UnmapViewOfFile(m_pView);
            if (m_hMapping != IntPtr.Zero)
                CloseHandle(m_hMapping);
            m_pView = IntPtr.Zero;
            m_hMapping = IntPtr.Zero;
            if (m_view != null)
                m_view.Dispose();
            if (m_mappedFile != null)
                m_mappedFile.Dispose();
            m_view = null;
            m_mappedFile = null;
        }
    }
}
