using System;
using System.IO;
using System.Linq;
using System.Net;

namespace Utility
{
    public static partial class ReportsSupport
    {
        /// <summary>
        /// Downloads the reports listed at url (one .rdlc file name a line, the files beside the
        /// list) into reportsPath: a file not there yet is new, one whose content differs is updated.
        /// total is the number of reports installed afterwards.
        /// </summary>
        public static void DownloadNewReports(string reportsPath, string url, ref int newReports, ref int updatedReports, ref int totalReports, IWebProxy proxy)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                using (var client = new WebClient())
                {
                    if (proxy != null)
                        client.Proxy = proxy;
                    Uri listUri = new Uri(url);
                    foreach (string line in client.DownloadString(listUri).Split('\n'))
                    {
                        string name = Path.GetFileName(line.Trim());
                        if (!name.EndsWith(".rdlc", StringComparison.OrdinalIgnoreCase))
                            continue;
                        byte[] content = client.DownloadData(new Uri(listUri, name));
                        string target = Path.Combine(reportsPath, name);
                        if (!File.Exists(target))
                            newReports++;
                        else if (!File.ReadAllBytes(target).SequenceEqual(content))
                            updatedReports++;
                        else
                            continue;
                        File.WriteAllBytes(target, content);
                    }
                }
                totalReports = Directory.GetFiles(reportsPath, "*.rdlc").Length;
            }
        }
    }
}
