// Part of the FileSure service stand-in's remoting object: the recorded activity for FileSure View.
using System;
using System.Data;

namespace FileSureService
{
    public partial class ServiceObject
    {
        public DataSet GenerateReportAcrossMachines(DateTime start, DateTime end, string machines)
        {
            Console.WriteLine("GenerateReportAcrossMachines({0}, {1}, {2})", start, end, machines);
            return new ActivityStore(m_dataFolder, m_audit).Select(start, end, (machines ?? "").Split(';'));
        }
    }
}
