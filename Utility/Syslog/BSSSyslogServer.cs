/*
 * Listens for syslog over UDP and routes each datagram to one of two events. The constructor binds
 * port 514 and only then starts a background thread running ReceiveLoop, so a failed bind leaves
 * no thread behind. Each datagram is decoded as UTF-8 and handed to Dispatch, which tries the RFC
 * 5424 layout, then RFC 3164, then a bare priority, and pulls out priority, host, tag and content.
 * Stop sets the shared m_bStop flag and then closes the socket, which ends the blocked Receive and
 * so the loop. Events are raised on the receive thread.
 */
using System;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

namespace Utility
{
    /// <summary>
    /// Receives syslog datagrams (RFC 3164 or RFC 5424) on UDP port 514. A message whose tag (app
    /// name) is "FileSure" raises OnBSSysLogMsg with the text after the tag and the sending host;
    /// any other raises OnSysLogMsg. The constructor throws when the port can't be bound.
    /// </summary>
    public class BSSSyslogServer
    {
        public const int SyslogPort = 514;
        public const string FileSureTag = "FileSure";

        /// <summary>
        /// Groups: 1 priority, 2 hostname, 3 app name (used as the tag), 4 message after the
        /// structured data; the structured data is "-" or one or more bracketed elements, which may
        /// hold backslash-escaped characters.
        /// </summary>
        private static readonly Regex s_rfc5424 = new Regex(
            @"^<(\d{1,3})>\d{1,2} \S+ (\S+) (\S+) \S+ \S+ (?:-|(?:\[(?:[^\]\\]|\\.)*\])+)(?: (.*))?$", RegexOptions.Singleline);
        private static readonly Regex s_rfc3164 = new Regex(
            @"^<(\d{1,3})>[A-Z][a-z]{2} [ \d]\d \d\d:\d\d:\d\d (\S+) (.*)$", RegexOptions.Singleline);
        private static readonly Regex s_priOnly = new Regex(@"^<(\d{1,3})>(.*)$", RegexOptions.Singleline);
        /// <summary>
        /// Takes a tag of 1 to 32 characters with no colon, bracket or whitespace, an optional
        /// bracketed process id, then a colon; for "FileSure[12]: a|b" group 1 is "FileSure" and
        /// group 2 is "a|b".
        /// </summary>
        private static readonly Regex s_tag = new Regex(@"^([^:\[\s]{1,32})(?:\[[^\]]*\])?:\s?(.*)$", RegexOptions.Singleline);

        public event EventHandler<BSSysLogMessage> OnBSSysLogMsg;
        public event EventHandler<SysLogMessageWithTime> OnSysLogMsg;

        private readonly UdpClient m_udp;
        private readonly Thread m_thread;
        private volatile bool m_bStop;

        public BSSSyslogServer()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // Mono reuses addresses unless told not to; the bind must fail where another
                // process has the port, as it does on Windows.
                m_udp = new UdpClient(AddressFamily.InterNetwork);
                m_udp.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, false);
                m_udp.Client.Bind(new IPEndPoint(IPAddress.Any, SyslogPort));
                m_thread = new Thread(ReceiveLoop) { Name = "BSSSyslogServer", IsBackground = true };
                m_thread.Start();
            }
        }

        public void Stop()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // The flag is set before Close so that the exception Close causes in Receive is
                // taken as a stop and not logged.
                m_bStop = true;
                m_udp.Close();
            }
        }

        private void ReceiveLoop()
        {
            IPEndPoint from = new IPEndPoint(IPAddress.Any, 0);
            while (!m_bStop)
            {
                byte[] data;
                try
                {
                    data = m_udp.Receive(ref from);
                }
                catch (Exception ex)
                {
                    if (!m_bStop)
                        RALRAREXLog.Error(ex);
                    // Any receive failure ends the loop, and no further datagrams are read.
                    break;
                }
                try
                {
                    Dispatch(Encoding.UTF8.GetString(data), from.Address.ToString());
                }
                catch (Exception ex)
                {
                    // A datagram that fails to parse, or whose handler throws, is logged and
                    // skipped; the loop goes on.
                    RALRAREXLog.Error(ex);
                }
            }
        }

        private void Dispatch(string packet, string senderAddress)
        {
            packet = packet.TrimEnd('\0', '\r', '\n');
            // 13 (user facility, Notice level) is kept when the packet carries no priority.
            int priority = 13;
            string host = senderAddress;
            string tag = "";
            string text = packet;
            string content = packet;

            Match m;
            if ((m = s_rfc5424.Match(packet)).Success)
            {
                priority = int.Parse(m.Groups[1].Value);
                if (m.Groups[2].Value != "-")
                    host = m.Groups[2].Value;
                content = m.Groups[4].Value.TrimStart('\uFEFF');
                if (m.Groups[3].Value != "-")
                    tag = m.Groups[3].Value;
                text = tag.Length > 0 ? tag + ": " + content : content;
            }
            else
            {
                if ((m = s_rfc3164.Match(packet)).Success)
                {
                    priority = int.Parse(m.Groups[1].Value);
                    host = m.Groups[2].Value;
                    // "<13>Jan  5 08:00:00 host1 FileSure: a|b" gives priority 13, host "host1"
                    // and text "FileSure: a|b", which the tag match below splits into tag
                    // "FileSure" and content "a|b".
                    text = m.Groups[3].Value;
                }
                else if ((m = s_priOnly.Match(packet)).Success)
                {
                    priority = int.Parse(m.Groups[1].Value);
                    text = m.Groups[2].Value;
                }
                content = text;
                Match t = s_tag.Match(text);
                if (t.Success)
                {
                    tag = t.Groups[1].Value;
                    content = t.Groups[2].Value;
                }
            }
            // 191 is facility 23 with level 7, the highest valid priority; anything above it falls
            // back to the default.
            if (priority > 191)
                priority = 13;

            DateTime received = DateTime.Now;
            if (String.Equals(tag, FileSureTag, StringComparison.OrdinalIgnoreCase))
                OnBSSysLogMsg?.Invoke(this, new BSSysLogMessage(received, priority, host, content));
            else
                OnSysLogMsg?.Invoke(this, new SysLogMessageWithTime(received, priority, text));
        }
    }
}
