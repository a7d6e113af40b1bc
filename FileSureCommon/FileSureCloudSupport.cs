using System;
using System.IO;
using Utility;

namespace FileSureCommon
{
    /// <summary>
    /// Brings this machine's configuration in line with the cloud folder that the product's setting
    /// CloudPath names (a local or shared folder): its Jobs folder holds the jobs this machine runs.
    /// </summary>
    public static partial class FileSureCloudSupport
    {
        /// <summary>
        /// Copies each job of the cloud folder that is new, or newer than the local copy, into the local
        /// jobs folder. Without a cloud folder nothing is pulled; a folder that can't be read is logged.
        /// </summary>
        public static void ForcePull()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                string cloudPath = FileSureConfiguration.GetStringValue("CloudPath", "").Trim();
                if (cloudPath.Length == 0)
                {
                    RALRAREXLog.Log.Info("No cloud folder configured; nothing to pull.");
                    return;
                }

                try
                {
                    string cloudJobs = Path.Combine(cloudPath, "Jobs");
                    if (!Directory.Exists(cloudJobs))
                    {
                        RALRAREXLog.Log.Info("No jobs in the cloud folder " + cloudPath);
                        return;
                    }
                    Directory.CreateDirectory(FileSureJobSet.JobsFolder);
                    foreach (string cloudJob in Directory.GetFiles(cloudJobs, "*" + FileSureJobSet.JobExtension))
                    {
                        string localJob = Path.Combine(FileSureJobSet.JobsFolder, Path.GetFileName(cloudJob));
                        if (!File.Exists(localJob) || File.GetLastWriteTimeUtc(cloudJob) > File.GetLastWriteTimeUtc(localJob))
                        {
                            File.Copy(cloudJob, localJob, true);
                            RALRAREXLog.Log.Info("Pulled job " + localJob);
                        }
                    }
                }
                catch (Exception e)
                {
                    RALRAREXLog.Log.Error("Unable to pull from the cloud folder " + cloudPath);
                    RALRAREXLog.Log.Error(e);
                }
            }
        }
    }
}
