using System;

namespace FileSureCSharp
{
    /// <summary>What a report query thread asks the service for: the period and the machines (separated by ';').</summary>
    public class QueryParameters
    {
        public DateTime m_dtStart;
        public DateTime m_dtEnd;
        public string m_machines;

        public QueryParameters(DateTime start, DateTime end, string machines)
        {
            m_dtStart = start;
            m_dtEnd = end;
            m_machines = machines;
        }
    }
}
