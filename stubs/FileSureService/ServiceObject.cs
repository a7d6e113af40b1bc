// Stand-in for the FileSure service's remoting object (UFATServiceRemotingProxy in the real service):
// it keeps what clients give it in files in its data folder and answers from them.
using System;
using System.Collections.Generic;
using System.IO;
using FileSureInterface;

namespace FileSureService
{
    public partial class ServiceObject : MarshalByRefObject, IFileSureService
    {
        private readonly string m_dataFolder;
        private List<Dictionary<string, string>> m_rules = new List<Dictionary<string, string>>();

        private readonly AuditStore m_audit;

        public ServiceObject(string dataFolder)
        {
            m_dataFolder = dataFolder;
            m_audit = new AuditStore(dataFolder);
            Current = this;
        }

        public string RulesFile
        {
            get { return Path.Combine(m_dataFolder, "Rules.txt"); }
        }

        /// <summary>The service lives as long as its process.</summary>
        public override object InitializeLifetimeService()
        {
            return null;
        }

        public bool ProcessCode(string code, string argument)
        {
            Console.WriteLine("ProcessCode({0}, {1})", code, argument);
            switch (code)
            {
                case "LOADRULES":
                    return LoadRules();
                default:
                    return false;
            }
        }

        public void GenerateReport(DateTime start, DateTime end, string databaseFile)
        {
            AuditStore.WriteDatabase(databaseFile, m_audit.Select(start, end, new[] { Environment.MachineName }));
        }

        /// <summary>logPath is the client's log folder; the stand-in keeps no log there.</summary>
        public int GenerateReportAcrossMachines(DateTime start, DateTime end, string databaseFile, string logPath, string machines)
        {
            Console.WriteLine("GenerateReportAcrossMachines({0}, {1}, {2}, {3})", start, end, databaseFile, machines);
            int count = AuditStore.WriteDatabase(databaseFile, m_audit.Select(start, end, (machines ?? "").Split(';')));
            WriteActivityTables(databaseFile, start, end, (machines ?? "").Split(';'));
            return count;
        }

        /// <summary>
        /// Reads the rules file: blocks that start with a line [Rule], then Name=Value lines; blank
        /// lines and lines starting with # are skipped. A missing file is no rules; a file that can't
        /// be read or parsed leaves the rules as they were and returns false.
        /// </summary>
        public bool LoadRules()
        {
            var rules = new List<Dictionary<string, string>>();
            try
            {
                if (File.Exists(RulesFile) || Directory.Exists(RulesFile))
                {
                    Dictionary<string, string> rule = null;
                    foreach (string raw in File.ReadAllLines(RulesFile))
                    {
                        string line = raw.Trim();
                        if (line.Length == 0 || line.StartsWith("#"))
                            continue;
                        if (line == "[Rule]")
                        {
                            rule = new Dictionary<string, string>();
                            rules.Add(rule);
                            continue;
                        }
                        int equals = line.IndexOf('=');
                        if (rule == null || equals <= 0)
                            throw new InvalidDataException("Not a rule line: " + line);
                        rule[line.Substring(0, equals).Trim()] = line.Substring(equals + 1).Trim();
                    }
                }
            }
            catch (Exception e)
            {
                Console.WriteLine("Rules not loaded from {0}: {1}", RulesFile, e.Message);
                return false;
            }
            m_rules = rules;
            Console.WriteLine("{0} rules loaded from {1}", rules.Count, RulesFile);
            return true;
        }
    }
}
