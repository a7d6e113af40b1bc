using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Utility;

namespace FileSureCommon
{
    /// <summary>Jobs that read the same machines' records, so that one database of their period serves them all.</summary>
    public class JobSet
    {
        public List<FileSureJob> m_jobs = new List<FileSureJob>();
        public List<string> m_machines = new List<string>();
        public DateTime m_datasetStartTime;
        public DateTime m_datasetEndTime;
    }

    /// <summary>The saved jobs: the *.job files of the jobs folder (&lt;data folder&gt;\Jobs).</summary>
    public class FileSureJobSet
    {
        public const string JobExtension = ".job";

        public static string JobsFolder
        {
            get { return Path.Combine(FileSureConfiguration.GetDataPath(), "Jobs"); }
        }

        /// <summary>Every saved job; a job file that can't be read is logged and left out.</summary>
        public List<FileSureJob> GetJobs()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                List<FileSureJob> jobs = new List<FileSureJob>();
                if (!Directory.Exists(JobsFolder))
                {
                    return jobs;
                }
                foreach (string path in Directory.GetFiles(JobsFolder, "*" + JobExtension).OrderBy(p => p, StringComparer.OrdinalIgnoreCase))
                {
                    try
                    {
                        jobs.Add(FileSureJob.Load(path));
                    }
                    catch (Exception e)
                    {
                        RALRAREXLog.Log.Error("Unable to load job " + path);
                        RALRAREXLog.Log.Error(e);
                    }
                }
                return jobs;
            }
        }

        /// <summary>All jobs, grouped by their machines.</summary>
        public List<JobSet> GenerateJobSets()
        {
            return Group(GetJobs());
        }

        /// <summary>The enabled jobs scheduled on the day's weekday, grouped by their machines.</summary>
        public List<JobSet> GenerateJobSets(DateTime day)
        {
            Days[] weekdays = { Days.Sunday, Days.Monday, Days.Tuesday, Days.Wednesday, Days.Thursday, Days.Friday, Days.Saturday };
            Days today = weekdays[(int)day.DayOfWeek];
            return Group(GetJobs().Where(j => j.m_bEnabled && (j.m_schedule & today) > 0).ToList());
        }

        /// <summary>One set per distinct machine list, its period spanning those of its jobs.</summary>
        private static List<JobSet> Group(List<FileSureJob> jobs)
        {
            List<JobSet> sets = new List<JobSet>();
            foreach (var group in jobs.GroupBy(j => string.Join(";", j.m_machines.Select(m => m.ToUpperInvariant()).OrderBy(m => m))))
            {
                JobSet set = new JobSet();
                set.m_jobs = group.ToList();
                set.m_machines = new List<string>(set.m_jobs[0].m_machines);
                foreach (FileSureJob job in set.m_jobs)
                {
                    job.FigureOutDateRange();
                }
                set.m_datasetStartTime = set.m_jobs.Min(j => j.m_startTime);
                set.m_datasetEndTime = set.m_jobs.Max(j => j.m_endTime);
                sets.Add(set);
            }
            return sets;
        }
    }
}
