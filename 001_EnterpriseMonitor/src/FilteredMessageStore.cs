/*
 * Keeps two sets of filtered message views: user views saved to a file, and views built for each
 * rule name. Each view is fed the messages that match its log type. Messages arrive two ways. The
 * overridden arrival handlers push each new message to the matching views at once. A background
 * thread started by StartLoad moves every view forward one message at a time from its high-water
 * mark until none can advance, then waits. StartLoad loads saved views if none are present, starts
 * that thread, and loads archives on another thread before raising OnLoadComplete. Feeding passes
 * over the non-rule list work on a copy taken under its lock.
 */
using System;
using System.Collections.Generic;
using System.Threading;
using System.IO;
using System.Xml.Serialization;

using Utility;
using TracerX;

namespace EnterpriseMonitor
{
    /// <summary>
    /// This class holds the message lists of the framework.  It will build a list
    /// of filtered messages if there are filters in the filter list.
    /// </summary>
    public class FilteredMessageStore : SysMessageHolder
    {

        #region Data

        /// <summary>
        /// Raised on the archive-loading thread that StartLoad creates, after LoadArchives returns,
        /// with this store as sender and an argument wrapping null, so handlers run on that thread
        /// and not the caller's.
        /// </summary>
        public event EventHandler<ObjectEventArgs> OnLoadComplete;

        /// <summary>
        /// Views defined by the user and persisted through SaveNonRuleFilters; each one reads the
        /// message list chosen by its LogType.
        /// </summary>
        List<FilteredMessages> m_filters;
        /// <summary>
        /// Views created by NewRule, one for each distinct trimmed rule name; they are never
        /// written to disk, and the background pass feeds them only file messages.
        /// </summary>
        List<FilteredMessages> m_ruleFilters;
        /// <summary>
        /// Worker that runs ProcessThread; its stop flag and its Delay set the pace of the catch-up
        /// loop.
        /// </summary>
        RALRAREXThreadManagment m_processMessages;

        #endregion

        #region Properties

        /// <summary>
        /// gets or sets the full copy of the filters in the system.
        /// </summary>
        public List<FilteredMessages> Filters
        {
            // Returns the shared list itself, not a copy, so the lock covers only the read of the
            // field and not later use of the list.
            get
            {
                List<FilteredMessages> retVal;
                lock (m_filters)
                {
                    retVal = m_filters;
                }
                return retVal;
            }
            set
            {
                // The lock is taken on the list being replaced, and the new list becomes the
                // object that later locks use.
                lock (m_filters)
                {
                    m_filters = value;
                }
            }
        }

        /// <summary>
        /// Filters created for the rules.
        /// </summary>
        public List<FilteredMessages> RuleFilters
        {
            get
            {
                return m_ruleFilters;
            }
            set
            {
                m_ruleFilters = value;
            }
        }

        public bool SetupComplete
        {
            get;
            set;
        }

        #endregion

        #region Constructors

        /// <summary>
        /// The processing thread is only created here; StartLoad is what starts it.
        /// </summary>
        public FilteredMessageStore()
        {
            SetupComplete = false;
            m_filters = new List<FilteredMessages>();
            m_ruleFilters = new List<FilteredMessages>();

            m_processMessages = new RALRAREXThreadManagment("Message Processing");
            m_processMessages.m_thread = new Thread(ProcessThread);
            // Pause used by Delay between catch-up passes once no view has advanced.
            m_processMessages.m_iDelay = 100;
        }

        #endregion

        public void StartLoad()
        {

            // A non-empty list assigned through Filters before StartLoad is kept, and the file is
            // not read.
            if (m_filters == null || m_filters.Count == 0)
            {
                LoadNonRuleFilters();
            }

            // Start processing the messages as they come in.
            m_processMessages.Start();

            // This thread loads the historical messages in the background.
            Thread t = new Thread(() =>
            {
                // Runs after the processing thread has started; OnLoadComplete fires only after
                // this returns and is skipped when no handler is attached.
                LoadArchives();
                if (OnLoadComplete != null)
                    OnLoadComplete(this, new ObjectEventArgs(null));
            });
            t.Start();

        }



        #region Filter save/load

        private void LoadNonRuleFilters()
        {
            // If the file is absent, the current list, which the constructor made empty, stays in
            // place.
            if (File.Exists(EMConfiguration.NonRuleFilters))
            {
                m_filters = (List<FilteredMessages>)UsefulFunctions.LoadFromFile(EMConfiguration.NonRuleFilters);
            }
            // Covers a file that loads as null.
            if (m_filters == null)
            {
                m_filters = new List<FilteredMessages>();
            }
            // The high-water marks are not saved, so each view is fed again from the start of its
            // list, as an imported view is.
            foreach (FilteredMessages fm in m_filters)
                fm.ResetHighWater();
        }


        private void SaveNonRuleFilters()
        {
            // Only the non-rule views are written; rule views are rebuilt from incoming rule names
            // through NewRule.
            UsefulFunctions.SaveToFile(m_filters, EMConfiguration.NonRuleFilters);
        }
        #endregion
      

        /// <summary>
        /// Once this is started we have a thread that
        /// will feed the messages to the filters as they come in.
        /// </summary>
        private bool ProcessNextMessageForAllFilters()
        {
            // Until the base store reports Loaded, the pass does nothing and returns false, so
            // ProcessThread only waits.
            if (Loaded == false) return false;

            bool wasMore = false;
            // The snapshot is taken under the lock so views can be added or swapped while
            // NewMessage runs without m_filters held.
            List<FilteredMessages> tempList = new List<FilteredMessages>();
            lock (m_filters)
            {
                tempList.AddRange(m_filters);
            }
            // Each view advances by at most one message per call; wasMore records whether any did,
            // so the caller calls again.
            foreach (FilteredMessages fm in tempList)
            {
                Dictionary<string, string> d = null;
                switch (fm.LogType)
                {
                    case ViewLogType.FileSure:
                        // The message list stays locked while the entry is read and handed to the
                        // view, so Count and the indexed item agree.
                        lock (RALRAREXFileMessages)
                        {
                            // HiWaterMark is treated as the index of the last message the view
                            // got, so index + 1 is next. Example: mark 4 with Count 6 feeds
                            // message 5; with Count 5 nothing is fed.
                            int index = fm.HiWaterMark;
                            if (index + 1 < RALRAREXFileMessages.Count)
                            {
                                wasMore = true;
                                d = RALRAREXFileMessages[index + 1].ToDict();
                                fm.NewMessage(d, index + 1);
                            }
                        }
                        break;
                    case ViewLogType.FileSureEvent:
                        lock (RALRAREXFileEvents)
                        {
                            int index = fm.HiWaterMark;
                            if (index + 1 < RALRAREXFileEvents.Count)
                            {
                                wasMore = true;
                                d = RALRAREXFileEvents[index + 1].ToDict();
                                fm.NewMessage(d, index + 1);
                            }
                        }
                        break;
                    case ViewLogType.WorkSure:
                        lock (RALRAREXUserActivityMessages)
                        {
                            int index = fm.HiWaterMark;
                            if (index + 1 < RALRAREXUserActivityMessages.Count)
                            {
                                wasMore = true;
                                d = RALRAREXUserActivityMessages[index + 1].ToDict();
                                fm.NewMessage(d, index + 1);
                            }
                        }
                        break;
                    case ViewLogType.SysLog:
                        lock (SysLogMessages)
                        {
                            int index = fm.HiWaterMark;
                            if (index + 1 < SysLogMessages.Count)
                            {
                                wasMore = true;
                                d = SysLogMessages[index + 1].ToDict();
                                fm.NewMessage(d, index + 1);
                            }
                        }
                        break;
                }

            }
            List<FilteredMessages> ruleList;
            lock (m_ruleFilters)
            {
                ruleList = new List<FilteredMessages>(m_ruleFilters);
            }
            // Rule views ignore LogType here and always read the file message list, again one
            // message per view per call.
            foreach (FilteredMessages fm in ruleList)
            {
                lock (RALRAREXFileMessages)
                {
                    int index = fm.HiWaterMark;
                    if (index + 1 < RALRAREXFileMessages.Count)
                    {
                        wasMore = true;
                        Dictionary<string, string> d = RALRAREXFileMessages[index + 1].ToDict();
                        fm.NewMessage(d, index + 1);
                    }
                }
            }
            return wasMore;
        }

        private void ProcessThread()
        {
            // m_bStop is checked only between passes, so a drain that has begun finishes before
            // the thread exits.
            while (m_processMessages.m_bStop == false)
            {
                // Drains until no view can advance, then sleeps through Delay.
                while (ProcessNextMessageForAllFilters())
                {
                }
                m_processMessages.Delay();
            }
        }

        #region For Saving Messages



        public override void OnNewRALRAREXFileMsg(RALRAREXFileMessage ralrarexMsg, int listIndex)
        {
            // The message is converted once, and the same dictionary goes to every matching view.
            Dictionary<string, string> d =
                    ralrarexMsg.ToDict();
            // Rule views are read straight from the live list here, and only those whose LogType
            // is FileSure receive the message.
            foreach (FilteredMessages fm in m_ruleFilters)
            {
                if (fm.LogType == ViewLogType.FileSure)
                    fm.NewMessage(d, listIndex);
            }
            List<FilteredMessages> tempList = new List<FilteredMessages>();
            lock (m_filters)
            {
                tempList.AddRange(m_filters);
            }
            foreach (FilteredMessages fm in tempList)
            {
                if (fm.LogType == ViewLogType.FileSure)
                    fm.NewMessage(d, listIndex);
            }

            // The views see the message before the base class handles it.
            base.OnNewRALRAREXFileMsg(ralrarexMsg, listIndex);
        }

        /// <summary>
        /// Event messages go only to non-rule views of type FileSureEvent; rule views are not fed
        /// here.
        /// </summary>
        public override void OnNewRALRAREXFileEventMsg(BSSysLogMessage msg, int listIndex)
        {
            List<FilteredMessages> tempList = new List<FilteredMessages>();
            lock (m_filters)
            {
                tempList.AddRange(m_filters);
            }
            Dictionary<string, string> d = msg.ToDict();
            foreach (FilteredMessages fm in tempList)
            {
                if (fm.LogType == ViewLogType.FileSureEvent)
                    fm.NewMessage(d, listIndex);
            }

            base.OnNewRALRAREXFileEventMsg(msg, listIndex);
        }

        /// <summary>
        /// Same pattern for syslog messages, which go to SysLog views only.
        /// </summary>
        public override void OnNewSysLogMsg(SysLogMessageWithTime sysMsg, int listIndex)
        {
            List<FilteredMessages> tempList = new List<FilteredMessages>();
            lock (m_filters)
            {
                tempList.AddRange(m_filters);
            }
            Dictionary<string, string> d = sysMsg.ToDict();
            foreach (FilteredMessages fm in tempList)
            {
                if (fm.LogType == ViewLogType.SysLog)
                    fm.NewMessage(d, listIndex);
            }
            base.OnNewSysLogMsg(sysMsg, listIndex);
        }

        #endregion 

        #region Filter Helpers

        public void AddFilteredMessages(FilteredMessages fm)
        {
            lock (m_filters)
            {
                m_filters.Add(fm);
            }
        }

        /// <summary>
        /// Wraps the filter set in a new view, registers it as a non-rule view, and returns it so
        /// the caller can keep the reference.
        /// </summary>
        public FilteredMessages AddFilterOrSet(FilterSetOr fso)
        {
            FilteredMessages fm = new FilteredMessages();
            fm.DataFilter = fso;
            AddFilteredMessages(fm);
            return fm;
        }

        /// <summary>
        /// Looks in the non-rule list first, then in the rule list; returns false when the view is
        /// in neither.
        /// </summary>
        public bool RemoveFilter(FilteredMessages fm)
        {

            if (m_filters.Contains(fm))
            {

                return m_filters.Remove(fm);
            }
            else if (m_ruleFilters.Contains(fm))
            {
                return m_ruleFilters.Remove(fm);
            }
            return false;
        }

        /// <summary>
        /// Drops from both lists every view whose ID is absent from goodFMIDs, then saves the
        /// non-rule views. Example: IDs {"a"} with views a and b leaves only a. Removals are
        /// collected first because a List cannot change while it is being enumerated.
        /// </summary>
        public void Save(List<string> goodFMIDs)
        {
            List<FilteredMessages> delList = new List<FilteredMessages>();
            lock (m_filters)
            {
                foreach (FilteredMessages fm in m_filters)
                {
                    if (goodFMIDs.Contains(fm.ID) == false)
                        delList.Add(fm);
                }
                foreach (var x in delList)
                    m_filters.Remove(x);
            }
            // The same list is reused for the rule views.
            delList.Clear();
            lock (m_ruleFilters)
            {
                foreach (FilteredMessages fm in m_ruleFilters)
                {
                    if (goodFMIDs.Contains(fm.ID) == false)
                        delList.Add(fm);
                }
                foreach (var x in delList)
                    m_ruleFilters.Remove(x);
            }
            SaveNonRuleFilters();
        }

        /// <summary>
        /// Persists the non-rule views as they stand, removing nothing.
        /// </summary>
        public void Save()
        {
            SaveNonRuleFilters();
        }

        protected override void NewRule(RALRAREXFileMessage emmsg)
        { 
            // Matching uses the trimmed name with an exact, case-sensitive comparison, so " R1 "
            // and "R1" share one view while "r1" gets its own.
            string ruleName = emmsg.RuleName.Trim();
            bool gotIt = false;
            foreach (FilteredMessages fm in m_ruleFilters)
            {
                if (fm.Name == ruleName)
                {
                    gotIt = true;
                    break;
                }
            }
            if (gotIt == false)
            {
                // The new view keeps only messages whose RuleName field equals this name.
                FilteredMessages fmsg = new FilteredMessages();
                fmsg.Name = ruleName;
                FilterCondition fc = new FilterCondition();
                fc.FieldName = "RuleName";
                fc.CheckStr = ruleName;
                fc.CompareType = FilterCondition.ComparisonType.EQUALS;
                fmsg.DataFilter.Add(fc);
                lock (m_ruleFilters)
                {
                    m_ruleFilters.Add(fmsg);
                }
            }
            // The base handler runs whether or not a view was created.
            base.NewRule(emmsg);

        }
        #endregion

        /// <summary>
        /// The processing thread is stopped before the base class stops.
        /// </summary>
        public override void Stop()
        {
            m_processMessages.Stop();
            base.Stop();
        }
    }
}
