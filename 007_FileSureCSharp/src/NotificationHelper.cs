using System;
using System.Collections.Generic;
using FileSureCommon;
using Utility;

namespace FileSureCSharp
{
    /// <summary>Sets up the notifications a wizard offers for the rule it made, found by the rule's alert id.</summary>
    public static class NotificationHelper
    {
        /// <summary>
        /// An e-mail alert: a summary that runs the query over the newest records (it must limit
        /// eventTime with OldestRecordAge), and an alert that mails each record it finds to the
        /// addresses, with the subject and the body (tokens such as &lt;%userName%&gt; are the record's
        /// fields).
        /// </summary>
        public static void CreateAlert(uint alertId, string emailTo, string subject, string bodyTemplate, string sqlQuery)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                SummaryConfig summary = new SummaryConfig();
                summary.m_summaryName = "Summary for alert " + alertId + ": " + subject;
                summary.m_SQLQuery = sqlQuery;
                summary.m_AgeInMins = 5;
                summary.m_bEnabled = true;
                summary.m_queryType = (int)SummaryConfig.QueryType.SecuritySummary;
                summary.m_ruleID = alertId;
                summary.Save();

                EmailAlert alert = new EmailAlert();
                alert.m_summaryName = summary.m_summaryName;
                alert.m_machines = "";
                alert.m_threshold = 1;
                alert.m_stormLimit = 5;
                alert.m_emailAddresses = emailTo;
                alert.m_subject = FileSureConfiguration.ProductName + " Alert: " + subject;
                alert.m_body = bodyTemplate;
                alert.m_bEnabled = true;
                alert.m_ruleID = alertId;
                alert.Save(FileSureConfiguration.GenerateAlertFileName());
            }
        }

        /// <summary>A daily job that mails the report (the RDLC file), filled by the query, to the address.</summary>
        public static void CreateJob(uint alertId, string rdlcPath, string emailTo, string sqlQuery)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                FileSureJob job = new FileSureJob();
                job.m_bEnabled = true;
                job.m_jobName = "Report for alert " + alertId;
                job.m_reportPath = rdlcPath;
                job.m_sqlOverRide = sqlQuery;
                job.m_emailList = new List<string> { emailTo };
                job.m_rangeType = ReportDateRangeType.Quick;
                job.m_quickDateRange = ReportDateRange.PreviousDay;
                job.m_reportType = ReportDataType.PDF;
                job.m_schedule = Days.Monday | Days.Tuesday | Days.Wednesday | Days.Thursday | Days.Friday | Days.Saturday | Days.Sunday;
                job.Save(FileSureConfiguration.GenerateJobFileName());
            }
        }
    }
}
