using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Pipes;
using System.Text;
using System.Threading;

namespace Utility
{
    /// <summary>
    /// Client end of one of the service's message pipes, given as \\machine\pipe\name. Each message
    /// is a 4-byte length in bytes followed by that many bytes of UTF-16 text. A reader thread queues
    /// the messages, so GetMessages never blocks; an absent pipe gives no messages.
    /// </summary>
    public class ReadNamedPipe
    {
        private readonly string m_server;
        private readonly string m_pipeName;
        private readonly Queue<string> m_messages = new Queue<string>();
        private NamedPipeClientStream m_stream;
        private Thread m_reader;
        private volatile bool m_bStop;

        public ReadNamedPipe(string pipePath)
        {
            string[] parts = pipePath.TrimStart('\\').Split('\\');
            m_server = parts.Length > 0 ? parts[0] : ".";
            m_pipeName = parts[parts.Length - 1];
            if (m_server == "" || string.Equals(m_server, "localhost", StringComparison.OrdinalIgnoreCase)
                || m_server == "127.0.0.1" || string.Equals(m_server, Environment.MachineName, StringComparison.OrdinalIgnoreCase))
                m_server = ".";
        }

        private NamedPipeClientStream Connect(int timeoutMs)
        {
            var stream = new NamedPipeClientStream(m_server, m_pipeName, PipeDirection.In);
            try
            {
                stream.Connect(timeoutMs);
                return stream;
            }
            catch (Exception)
            {
                stream.Dispose();
                return null;
            }
        }

        /// <summary>True when a server end of the pipe answers within a short wait.</summary>
        public bool PipeExists()
        {
            using (var stream = Connect(500))
                return stream != null;
        }

        /// <summary>At most max messages that have arrived since the last call.</summary>
        public List<string> GetMessages(int max)
        {
            if (m_reader == null)
            {
                m_reader = new Thread(ReadLoop) { IsBackground = true, Name = "ReadNamedPipe " + m_pipeName };
                m_reader.Start();
            }
            var list = new List<string>();
            lock (m_messages)
            {
                while (list.Count < max && m_messages.Count > 0)
                    list.Add(m_messages.Dequeue());
            }
            return list;
        }

        private void ReadLoop()
        {
            while (!m_bStop)
            {
                m_stream = Connect(100);
                if (m_stream == null)
                {
                    Thread.Sleep(400);
                    continue;
                }
                try
                {
                    var lengthBytes = new byte[4];
                    while (!m_bStop && ReadExactly(m_stream, lengthBytes))
                    {
                        var body = new byte[BitConverter.ToInt32(lengthBytes, 0)];
                        if (!ReadExactly(m_stream, body))
                            break;
                        lock (m_messages)
                            m_messages.Enqueue(Encoding.Unicode.GetString(body).TrimEnd('\0'));
                    }
                }
                catch (Exception)
                {
                }
                m_stream.Dispose();
                m_stream = null;
            }
        }

        private static bool ReadExactly(Stream stream, byte[] buffer)
        {
            int done = 0;
            while (done < buffer.Length)
            {
                int n = stream.Read(buffer, done, buffer.Length - done);
                if (n <= 0)
                    return false;
                done += n;
            }
            return true;
        }

        /// <summary>Stops the reader thread, then closes the pipe it reads.</summary>
        public void Close()
        {
            m_bStop = true;
            m_stream?.Dispose();
            m_reader?.Join(1000);
        }
    }
}
