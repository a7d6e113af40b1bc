/*
 * Collects live syslog traffic into four shared in-memory lists, counts file messages per rule,
 * and writes the lists to archive files. Each incoming message is classified by its text, appended
 * under that list's own lock, then passed with its list position to a virtual On* hook that
 * subclasses override to update views. A background thread saves every changed list every 30
 * seconds once Loaded is true; LoadArchives must finish before that, and Stop does a last save.
 * The lists are static, so all instances share them and each new instance replaces them.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Net.Sockets;
using System.Threading;
using Utility;

namespace EnterpriseMonitor
{
    /// <summary>
    /// Rule-list entry: a name with a count, carrying its own view settings.
    /// </summary>
    public class ViewNode : StringIntPairShowingNumber
    {
        public ViewConfig Config { get; set; }
        public ViewNode(string name, int count)
            : base(name, count)
        {
            Config = new ViewConfig();
        }
    }

    public class SysMessageHolder
    {
        /// <summary>
        /// Every method here locks on the list object itself while adding to or saving it.
        /// </summary>
        public static List<SysLogMessageWithTime> SysLogMessages;
        public static List<RALRAREXFileMessage> RALRAREXFileMessages;
        public static List<BSSysLogMessage> RALRAREXFileEvents;
        public static List<RALRAREXUserActivityMessage> RALRAREXUserActivityMessages;
       
        /// <summary>
        /// Left null when creating the server throws; Stop checks for this.
        /// </summary>
        private BSSSyslogServer m_sysLogServer;
        private Utility.RALRAREXThreadManagment m_saveToArchives;


        /// <summary>
        /// Dirty flags: set after each add to the matching list and cleared by SaveToArchives once
        /// that list is written.
        /// </summary>
        private bool m_bSaveBSSFile;
        private bool m_bSaveBSSFileEvents;
        private bool m_bSaveBSSUserActivity;
        private bool m_bSaveSysLog;

        /// <summary>
        /// Per-rule counts kept sorted; locking on this list also guards m_rules.
        /// </summary>
        private List<ViewNode> m_ruleCounts;
        private List<string> m_rules;

        public event EventHandler<ObjectEventArgs> OnNewRuleDetected;

        /// <summary>
        /// The copy is taken under the lock, so callers can enumerate it while messages keep
        /// arriving; the nodes themselves are shared, not copied.
        /// </summary>
        public List<ViewNode> Rules
        {
            get
            {
                List<ViewNode> answer;
                lock (m_ruleCounts)
                {
                    answer = new List<ViewNode>(m_ruleCounts);
                }
                return answer;
            }
        }

        /// <summary>
        /// Returns the shared list itself, not a copy; names are added untrimmed, unlike node
        /// names.
        /// </summary>
        public List<string> RuleNames
        {
            get { return m_rules; }
        }

        public bool Loaded { get; set; }
        public bool BindSuccessful { get; set; }

        public SysMessageHolder() 
        {
            Loaded = false;

            m_bSaveBSSFile = false;
            m_bSaveBSSUserActivity = false;
            m_bSaveSysLog = false;

            RALRAREXFileMessages = new List<RALRAREXFileMessage>();
            RALRAREXFileEvents = new List<BSSysLogMessage>();
            RALRAREXUserActivityMessages = new List<RALRAREXUserActivityMessage>();
            SysLogMessages = new List<SysLogMessageWithTime>();

            m_rules = new List<string>();
            m_ruleCounts = new List<ViewNode>();

            // The save thread starts at once, but SaveToArchives returns early until LoadArchives
            // sets Loaded.
            m_saveToArchives = new RALRAREXThreadManagment("SaveToArchives");
            m_saveToArchives.m_thread = new Thread(SaveToArchivesLoop);
            m_saveToArchives.Start();

            // If creating the server throws, the error is logged, BindSuccessful is false and no
            // live messages arrive through it.
            try
            {
                m_sysLogServer = new BSSSyslogServer();
                m_sysLogServer.OnBSSysLogMsg += m_sysLogServer_OnBSSysLogMsg;
                m_sysLogServer.OnSysLogMsg += m_sysLogServer_OnSysLogMsg;

                BindSuccessful = true;
            }
            catch (Exception ex)
            {
                RALRAREXLog.Error(ex);
                BindSuccessful = false;
            }
        }

        private void NewFileMessage(RALRAREXFileMessage emmsg) 
        {
            int index;

            // Messages dated before the year 2000 are dropped before any indexing or counting.
            if (emmsg.EventTime.Year < 2000)
                return;

            index = 0;
            lock (RALRAREXFileMessages)
            {
                index = RALRAREXFileMessages.Count;
                RALRAREXFileMessages.Add(emmsg);
            }

            bool newRuleFound;

            newRuleFound = false;
            ViewNode countForRule = null;
            lock (m_ruleCounts)
            {
                // Names are compared trimmed, so "Rule A" and "Rule A " hit the same node; a new
                // node takes the trimmed name with count 0 and is raised to 1 just below.
                countForRule = m_ruleCounts.Find(delegate(ViewNode x) 
                    { return x.m_str.Trim() == emmsg.RuleName.Trim(); });
                if (countForRule == null)
                {
                    newRuleFound = true;
                    countForRule = new ViewNode(emmsg.RuleName.Trim(), 0);
                    m_ruleCounts.Add(countForRule);
                    // Re-sorted after each insert using ViewNode's own ordering, so Rules comes
                    // back in that order.
                    m_ruleCounts.Sort();
                    m_rules.Add(emmsg.RuleName);
                }

                countForRule.m_no += 1;
            }

            // NewRule runs after the lock is released, so its handlers do not run while
            // m_ruleCounts is held.
            if (newRuleFound)
                NewRule(emmsg);

            // The index passed is the message's position in RALRAREXFileMessages, taken under the same
            // lock as the Add.
            OnNewRALRAREXFileMsg(emmsg, index);
            m_bSaveBSSFile = true;
        }

        /// <summary>
        /// Messages with neither marker land here, using the same append-then-notify steps as the
        /// other lists.
        /// </summary>
        private void NewBSSFileEvent(BSSysLogMessage msg)
        {
            int index = 0;
            lock (RALRAREXFileEvents)
            {
                index = RALRAREXFileEvents.Count;
                RALRAREXFileEvents.Add(msg);
            }

            OnNewRALRAREXFileEventMsg(msg, index);
            m_bSaveBSSFileEvents = true;
        }

        private void NewUserActivityMessage(RALRAREXUserActivityMessage emmsg)
        {
            // Activities lasting less than 2 seconds in total are dropped.
            if (emmsg.m_execTime.TotalSeconds < 2)
                return;

            int index = 0;
            lock (RALRAREXUserActivityMessages)
            {
                // If the last stored entry has the same handle and a shorter exec time, it is
                // updated in place and its index reported: last entry handle H at 3 s, incoming
                // handle H at 5 s gives a last entry of 5 s and index Count-1. Otherwise the
                // message is appended. The hook receives the incoming message either way.
                index = RALRAREXUserActivityMessages.Count - 1;
                if (RALRAREXUserActivityMessages.Count > 0)
                {
                    if (emmsg.m_execTime > RALRAREXUserActivityMessages[index].m_execTime
                        && emmsg.m_handle == RALRAREXUserActivityMessages[index].m_handle)
                        RALRAREXUserActivityMessages[index].m_execTime = emmsg.m_execTime;
                    else
                    {
                        index = RALRAREXUserActivityMessages.Count;
                        RALRAREXUserActivityMessages.Add(emmsg);
                    }
                }
                else
                {
                    index = RALRAREXUserActivityMessages.Count;
                    RALRAREXUserActivityMessages.Add(emmsg);
                }
            }
            OnNewUserActivity(emmsg, index);
            m_bSaveBSSUserActivity = true;
        }

        private void NewSysLogMessage(SysLogMessageWithTime msg)
        {
            int index = 0;
            lock (SysLogMessages)
            {
                index = SysLogMessages.Count;
                SysLogMessages.Add(msg);
            }
            OnNewSysLogMsg(msg, index);
            m_bSaveSysLog = true;
        }

        public virtual void LoadArchives()
        {
            // go fetch the files
            bool b1Done = false;
            // The archives load in parallel; each loader feeds messages through the same
            // New* methods as live traffic, so rule counts and view callbacks are rebuilt as they
            // load.
            Thread oneThread = new Thread(delegate()
            {
                // A missing archive file simply marks that loader done; otherwise each loaded
                // message is handed to the matching New* method.
                if (System.IO.File.Exists(EMConfiguration.BSSFileMsgArchive))
                    UsefulFunctions.LoadListFromFile<RALRAREXFileMessage>(EMConfiguration.BSSFileMsgArchive,
                        NewFileMessage);
                b1Done = true;
            });
            oneThread.Start();

            bool b2Done = false;
            Thread twoThread = new Thread(delegate()
            {
                if (System.IO.File.Exists(EMConfiguration.BSSFileEventArchive))
                    UsefulFunctions.LoadListFromFile<BSSysLogMessage>(EMConfiguration.BSSFileEventArchive,
                        NewBSSFileEvent);
                b2Done = true;
            });
            twoThread.Start();

            bool b3Done = false;
            Thread threeThread = new Thread(delegate()
            {
                if (System.IO.File.Exists(EMConfiguration.SysLogMessageArchiveFile))
                    UsefulFunctions.LoadListFromFile<SysLogMessageWithTime>(EMConfiguration.SysLogMessageArchiveFile,
                        NewSysLogMessage);
                b3Done = true;
            });
            threeThread.Start();

            bool b4Done = false;
            Thread fourThread = new Thread(delegate()
            {
                if (System.IO.File.Exists(EMConfiguration.BSSUserMsgArchive))
                    UsefulFunctions.LoadListFromFile<RALRAREXUserActivityMessage>(EMConfiguration.BSSUserMsgArchive,
                        NewUserActivityMessage);
                b4Done = true;
            });
            fourThread.Start();

            // Blocks until all loaders finish; only then is Loaded set, which lets live
            // messages and saves start.
            while (!b1Done || !b2Done || !b3Done || !b4Done)
                Thread.Sleep(50);
            // Loading set each dirty flag for every list that received data, so the first save
            // pass after this rewrites those archives.
            Loaded = true;
        }

        /// <summary>
        /// The server stops first so no new messages arrive, then the save thread, then one final
        /// save writes anything changed since the last pass.
        /// </summary>
        public virtual void Stop() 
        {
            if (m_sysLogServer != null)
                m_sysLogServer.Stop(); 

            m_saveToArchives.Stop();
            SaveToArchives();
        }

        /// <summary>
        /// Body of the save thread: saves, then calls DelayInSeconds(30) between passes, until the
        /// stop flag is set.
        /// </summary>
        public void SaveToArchivesLoop()
        {
            while (!m_saveToArchives.m_bStop)
            {
                SaveToArchives();
                m_saveToArchives.DelayInSeconds(30);
            }
        }

        private void SaveToArchives() 
        {
            if (!Loaded)
                return;

            // Count is read before taking the lock; the flag is cleared inside the lock after the
            // write, so an add that waits on the lock sets it again for the next pass.
            if (m_bSaveBSSFile && RALRAREXFileMessages.Count > 0)
            {
                lock (RALRAREXFileMessages)
                {
                    UsefulFunctions.SaveListToFile<RALRAREXFileMessage>(RALRAREXFileMessages, EMConfiguration.BSSFileMsgArchive);
                    m_bSaveBSSFile = false;
                }
            }

            if (m_bSaveBSSFileEvents && RALRAREXFileEvents.Count > 0)
            {
                lock (RALRAREXFileEvents)
                {
                    UsefulFunctions.SaveListToFile<BSSysLogMessage>(RALRAREXFileEvents, EMConfiguration.BSSFileEventArchive);
                    m_bSaveBSSFileEvents = false;
                }
            }

            if (m_bSaveBSSUserActivity && RALRAREXUserActivityMessages.Count > 0)
            {
                lock (RALRAREXUserActivityMessages)
                {
                    UsefulFunctions.SaveListToFile<RALRAREXUserActivityMessage>(RALRAREXUserActivityMessages, EMConfiguration.BSSUserMsgArchive);
                    m_bSaveBSSUserActivity = false;
                }
            }

            if (m_bSaveSysLog && SysLogMessages.Count > 0)
            {
                lock (SysLogMessages)
                {
                    UsefulFunctions.SaveListToFile<SysLogMessageWithTime>(SysLogMessages, EMConfiguration.SysLogMessageArchiveFile);
                    m_bSaveSysLog = false;
                }
            }
        }

        /// <summary>
        /// The hooks have empty bodies here and run on whichever thread delivered the message,
        /// including the loader threads during LoadArchives.
        /// </summary>
        public virtual void OnNewSysLogMsg(SysLogMessageWithTime msg, int listIndex) { }
        private void m_sysLogServer_OnSysLogMsg(object sender, SysLogMessageWithTime msg)
        {
            // Plain syslog messages arriving before loading finishes are dropped, not queued.
            if (!Loaded)
                return;
            NewSysLogMessage(msg);
        }

        public virtual void OnNewRALRAREXFileMsg(RALRAREXFileMessage msg, int listIndex) { }
        public virtual void OnNewRALRAREXFileEventMsg(BSSysLogMessage msg, int listIndex) { }
        public virtual void OnNewUserActivity(RALRAREXUserActivityMessage msg, int listIndex) { }

        private void m_sysLogServer_OnBSSysLogMsg(object sender, BSSysLogMessage msg)
        {
            // Text containing character 7 is treated as user activity even if it also has '|';
            // otherwise a '|' marks a file message, and anything else is a file event.
            if (msg.m_text.IndexOf((char)7) > -1)
            {
                RALRAREXUserActivityMessage emmsg = new RALRAREXUserActivityMessage(msg);
                NewUserActivityMessage(emmsg);
            }
            else if (msg.m_text.Contains("|"))
            {
                RALRAREXFileMessage emmsg = new RALRAREXFileMessage(msg);
                NewFileMessage(emmsg);
            }
            else
                NewBSSFileEvent(msg);
        }

        /// <summary>
        /// Subscribers get a fresh node with the untrimmed rule name and count 0, not the node
        /// stored in m_ruleCounts.
        /// </summary>
        protected virtual void NewRule(RALRAREXFileMessage emmsg)
        {
            if (OnNewRuleDetected != null)
            {
                ViewNode node = new ViewNode(emmsg.RuleName, 0);
                OnNewRuleDetected(this, new ObjectEventArgs(node));
            }
        }
    }
}
