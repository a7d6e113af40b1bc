using System;
using System.Net;
using System.Net.Mail;
using Microsoft.Win32;

namespace Utility
{
    /// <summary>
    /// Sends mail through the SMTP server named in the product's settings: the values SMTPServer,
    /// SMTPPort, SMTPFrom, SMTPUser, SMTPPassword, SMTPDomain and SMTPUseSSL under the product key
    /// (HKEY_LOCAL_MACHINE\&lt;product key name&gt;). The pool's connection is kept until StopSending.
    /// </summary>
    public class SMTPPool
    {
        private readonly string m_productKeyName;
        private SmtpClient m_client;
        private readonly object m_lock = new object();

        public SMTPPool(string productKeyName)
        {
            m_productKeyName = productKeyName;
        }

        public static void GetMailSetup(string productKeyName, ref string server, ref int port, ref string from,
            ref string user, ref string password, ref string domain, ref bool ssl)
        {
            using (RegistryKey key = Registry.LocalMachine.OpenSubKey(productKeyName))
            {
                if (key == null)
                    return;
                server = Convert.ToString(key.GetValue("SMTPServer", server));
                port = Convert.ToInt32(key.GetValue("SMTPPort", port));
                from = Convert.ToString(key.GetValue("SMTPFrom", from));
                user = Convert.ToString(key.GetValue("SMTPUser", user));
                password = Convert.ToString(key.GetValue("SMTPPassword", password));
                domain = Convert.ToString(key.GetValue("SMTPDomain", domain));
                ssl = Convert.ToInt32(key.GetValue("SMTPUseSSL", ssl ? 1 : 0)) != 0;
            }
        }

        /// <summary>
        /// Sends the message now; with fillFrom the sender is the configured one. 0 when the server took
        /// it, else 1 (no server configured) or 2 (the send failed) with the reason in resultMessage.
        /// </summary>
        public int SendMessageSync(MailMessage message, bool fillFrom, ref string resultMessage)
        {
            string server = "";
            int port = 25;
            string from = "";
            string user = "";
            string password = "";
            string domain = "";
            bool ssl = false;
            GetMailSetup(m_productKeyName, ref server, ref port, ref from, ref user, ref password, ref domain, ref ssl);

            if (server.Trim().Length == 0)
            {
                resultMessage = "Unable to send mail \"" + message.Subject + "\": no SMTP server is configured.";
                return 1;
            }

            try
            {
                if (fillFrom)
                {
                    message.From = new MailAddress(from.Trim());
                }
                lock (m_lock)
                {
                    if (m_client == null || m_client.Host != server.Trim() || m_client.Port != port)
                    {
                        m_client?.Dispose();
                        m_client = new SmtpClient(server.Trim(), port);
                    }
                    m_client.EnableSsl = ssl;
                    m_client.Credentials = user.Trim().Length > 0 ? new NetworkCredential(user, password, domain) : null;
                    m_client.Send(message);
                }
                resultMessage = "Mail \"" + message.Subject + "\" sent.";
                return 0;
            }
            catch (Exception e)
            {
                resultMessage = "Unable to send mail \"" + message.Subject + "\" through " + server + ":" + port + ": " + e.Message
                    + (e.InnerException != null ? " " + e.InnerException.Message : "");
                return 2;
            }
        }

        /// <summary>Closes the pool's connection to the server.</summary>
        public void StopSending()
        {
            lock (m_lock)
            {
                m_client?.Dispose();
                m_client = null;
            }
        }
    }
}
