using System;
using System.Data;

namespace FileSureInterface
{
    public partial interface IFileSureService
    {
        /// <summary>
        /// The recorded activity from start to end of the machines (separated by ';'): table 0 the file
        /// audit records (the AuditRecords columns), table 1 the system activity (Machine, category,
        /// eventText, eventTime), table 2 the event log (Machine, eventType, eventTime, source, eventID,
        /// eventText). Times are C times (seconds since 1970 UTC).
        /// </summary>
        DataSet GenerateReportAcrossMachines(DateTime start, DateTime end, string machines);
    }
}
