using System;
using System.IO;
using System.IO.MemoryMappedFiles;
using System.Text;
using System.Threading;

namespace Utility
{
    public delegate void MemoryMappedIPCMessage(string text);

    /// <summary>
    /// A message channel over a named shared-memory section of size bytes. The section holds a
    /// 4-byte message counter, a 4-byte length in bytes and the last message as UTF-16 text. The
    /// writer (the service) bumps the counter with each message; a reader polls it and raises
    /// OnMessage for each new message. On Windows the section is the named mapping; elsewhere it is
    /// a file named after it in the temp folder, which both sides map.
    /// </summary>
    public class MemoryMappedIPC
    {
        public event MemoryMappedIPCMessage OnMessage;

        private readonly MemoryMappedFile m_file;
        private readonly MemoryMappedViewAccessor m_view;
        private readonly int m_size;
        private Thread m_reader;
        private volatile bool m_bStop;

        public MemoryMappedIPC(string name, int size, bool isWriter, bool startListening)
        {
            m_size = size;
            if (UsefulFunctions.IsWindows)
            {
                m_file = MemoryMappedFile.CreateOrOpen(name, size);
            }
            else
            {
                string path = Path.Combine(Path.GetTempPath(), name + ".mmipc");
                var stream = new FileStream(path, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite);
                if (stream.Length < size)
                    stream.SetLength(size);
                m_file = MemoryMappedFile.CreateFromFile(stream, null, size, MemoryMappedFileAccess.ReadWrite, HandleInheritability.None, false);
            }
            m_view = m_file.CreateViewAccessor(0, size);
            if (startListening && !isWriter)
            {
                m_reader = new Thread(ReadLoop) { IsBackground = true, Name = "MemoryMappedIPC " + name };
                m_reader.Start();
            }
        }

        /// <summary>Writes a message for the readers (only the first size - 8 bytes of it).</summary>
        public void Send(string text)
        {
            byte[] body = Encoding.Unicode.GetBytes(text);
            int length = Math.Min(body.Length, m_size - 8);
            m_view.Write(4, length);
            m_view.WriteArray(8, body, 0, length);
            m_view.Write(0, m_view.ReadInt32(0) + 1);
            m_view.Flush();
        }

        private void ReadLoop()
        {
            int seen = m_view.ReadInt32(0);
            while (!m_bStop)
            {
                int counter = m_view.ReadInt32(0);
                if (counter != seen)
                {
                    seen = counter;
                    int length = Math.Max(0, Math.Min(m_view.ReadInt32(4), m_size - 8));
                    var body = new byte[length];
                    m_view.ReadArray(8, body, 0, length);
                    OnMessage?.Invoke(Encoding.Unicode.GetString(body));
                }
                Thread.Sleep(50);
            }
        }

        public void Stop()
        {
            m_bStop = true;
            m_reader?.Join(1000);
            m_view.Dispose();
            m_file.Dispose();
        }
    }
}
