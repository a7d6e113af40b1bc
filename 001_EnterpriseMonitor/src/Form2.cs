/*
 * Runs the main monitoring window, which shows messages gathered by a FilteredMessageStore in an
 * explorer bar of saved views and a set of grids. The constructor creates the store and builds the
 * explorer bar, either from a layout file saved by an earlier session or from built-in default
 * groups and views. Form2_Load then starts the store loading, reattaches each persisted bar item
 * to its filter by matching the item key to the filter ID, restores window placement, records the
 * designer grid layouts as defaults and starts the refresh timer. Store events add rule views as
 * they are detected and show the first view once loading ends. Closing saves window placement, the
 * bar layout and the IDs of the views still shown, then stops the store.
 */
using System;
using System.Data;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using System.IO;
using System.Threading;
using System.Collections.Generic;
using System.Xml;
using Utility;
using Infragistics.Win.UltraWinGrid;
using Utility.DataRangeService;
using Utility.KeyRingService;
using Utility.KnowledgebaseService;
using Utility.ResultInfoService;
using Utility.ServerManagementService;
using Utility.StormLogService;
using Utility.StormAPIService;
using Utility.SystemLogService;
using Infragistics.Win;
using Infragistics.Win.UltraWinExplorerBar;

namespace EnterpriseMonitor 
{
    public partial class Form2 : Form
    {
        #region New Explorer bar item Id

        string m_newItemName = "";
        ViewLogType m_newItemType = ViewLogType.SysLog;

        #endregion

        #region constructor

        /// <summary>
        /// The store must exist before BuildExplorerBar, because the default layout registers its
        /// built-in views with it. Its events are wired here, before Form2_Load calls StartLoad, so
        /// the load-complete notification cannot arrive unhandled.
        /// </summary>
        public Form2()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();

                m_rightClickGroup = null;
                // Cleared around programmatic item additions further down this file (rule
                // detection and view import), and set back to true afterwards.
                m_bShowNewItemPrompt = true;

                m_dh = new FilteredMessageStore();
                m_dh.OnNewRuleDetected += m_dh_OnNewRuleDetected;
                m_dh.OnLoadComplete += m_dh_OnLoadComplete;

                // A failed bind only produces this warning; the window still opens and can show
                // whatever the store loads.
                if (!m_dh.BindSuccessful)
                {
                    MessageBox.Show("Enterprise Monitor was unable to bind to port 514." +
                        Environment.NewLine +
                        "Events will not be gathered.");
                }

                BuildExplorerBar();
                // Leaving the current view null is what makes m_dh_OnLoadComplete display the
                // first filter when loading ends.
                m_currentFM = null;
            }
        }

        /// <summary>
        /// Runs when the store finishes loading, on a non-UI thread as the comment below notes.
        /// Every filter is told its load is complete first, then the first filter is shown only
        /// when nothing is displayed yet. Any exception from the marshalled call is logged here
        /// rather than thrown back into the loading thread.
        /// </summary>
        void m_dh_OnLoadComplete(object sender, ObjectEventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // Reset all the load indicators.

                foreach (FilteredMessages fm in m_dh.Filters)
                    fm.LoadComplete();

                try
                {
                    // If the UI didn't have a default View to display, we need to show the first one... the FileSure Events
                    // We present the first one here, because we're on a non-UI thread.
                    if (m_currentFM == null)
                        this.Invoke(new System.Windows.Forms.MethodInvoker(delegate() { DisplayFM(m_dh.Filters[0]); }));
                }
                catch (Exception exception)
                {
                    RALRAREXLog.Error(exception);
                }
            }
        }
        #endregion

        #region load and save
        /// <summary>
        /// Loading starts before bar items are matched, so the filters found here are those the
        /// store already holds. The default grid layouts are captured from the designer state
        /// before any view's layout is applied to a grid, because ApplyConfig falls back to them.
        /// </summary>
        private void Form2_Load(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_dh.StartLoad();
                UltraExplorerBarItem firstGroup = null;

                // Searches all the *persisted* ExplorerBar groups which were loaded in BuildExplorerBar(),
                // and finds the corresponding Filter object among those loaded from the message store (the RuleFilters
                // or the Filters).
                foreach (UltraExplorerBarGroup g in this.uebGroups.Groups)
                {
                    foreach (UltraExplorerBarItem uebi in g.Items)
                    {
                        // Records the first item of the first group that has items, whatever its
                        // name or group.
                        if (firstGroup == null)
                            firstGroup = uebi;

                        // Rule views are searched first, then ordinary filters. An item with no
                        // match keeps the null Tag set in BuildExplorerBar, so RefreshExplorerBar
                        // leaves its loading text and GetActiveFilteredMessagesIDs skips it.
                        FilteredMessages fm = m_dh.RuleFilters.Find(a => a.ID == uebi.Key);
                        if (fm == null)
                            fm = m_dh.Filters.Find(a => a.ID == uebi.Key);

                        if (fm != null)
                        {
                            uebi.Tag = fm;
                        }
                    }
                }

                LoadFormSettings();

                m_defaultFileGridLayoutXML = GetGridLayoutAsXML(ugFSActivity);
                m_defaultFileEventGridLayoutXML = GetGridLayoutAsXML(ugFilesureEvents);
                m_defaultSysLogGridLayoutXML = GetGridLayoutAsXML(ugSysLog);
                m_defaultUserActivityXML = GetGridLayoutAsXML(ugUserActivity);

                // Named this First Group because it might not be the one titled "FileSureEvents"
                uebGroups.ActiveItem = firstGroup;

                // Enabled last so that the first tick finds the bar tags and default layouts
                // already in place.
                tmUpdateCounts.Enabled = true;
            }
        }

        /// <summary>
        /// Holding Shift while the form loads skips restoring position and size. The stored text is
        /// "X,Y,Width,Height": for example "100,50,800,600" gives Location (100,50) and Size
        /// 800x600, while a value with only two parts sets just the location.
        /// </summary>
        private void LoadFormSettings()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                if ((ModifierKeys & Keys.Shift) == 0)
                {
                    var loc = EnterpriseMonitor.Properties.Settings.Default.FormInitialLocation;

                    // Default in case of issue
                    var point = Location;
                    var size = Size;

                    if (!string.IsNullOrEmpty(loc))
                    {
                        var parts = loc.Split(',');

                        if (parts.Length >= 2)
                            point = new Point(int.Parse(parts[0]), int.Parse(parts[1]));

                        if (parts.Length >= 4)
                            size = new Size(int.Parse(parts[2]), int.Parse(parts[3]));
                    }

                    // When the setting is empty, the current Size and Location are written back
                    // unchanged.
                    Size = size;
                    Location = point;
                }

                var w = EnterpriseMonitor.Properties.Settings.Default.ExplorerBarWidth;

                // A width of zero or less keeps the bar's current width.
                if (w > 0)
                {
                    this.uebGroups.Width = w;
                }
            }
        }

        /// <summary>
        /// Writes the same "X,Y,Width,Height" text that LoadFormSettings parses. Holding Shift
        /// skips saving placement, but the bar width is still stored and the settings are saved
        /// either way.
        /// </summary>
        private void SaveFormSettings()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                if ((ModifierKeys & Keys.Shift) == 0)
                {
                    Point p = this.Location;
                    Size s = this.Size;

                    // For a maximized or minimized window, RestoreBounds gives the normal-state
                    // bounds, so the next session opens at a normal size rather than at the
                    // maximized bounds or the minimized position.
                    if (WindowState != FormWindowState.Normal)
                    {
                        p = RestoreBounds.Location;
                        s = RestoreBounds.Size;
                    }

                    var parts = new string[] { p.X.ToString(), p.Y.ToString(), s.Width.ToString(), s.Height.ToString() };
                    var joined = string.Join(",", parts);
                    EnterpriseMonitor.Properties.Settings.Default.FormInitialLocation = joined;
                }

                EnterpriseMonitor.Properties.Settings.Default.ExplorerBarWidth = this.uebGroups.Width;
                EnterpriseMonitor.Properties.Settings.Default.Save();
            }
        }

        private void Form2_FormClosing(object sender, FormClosingEventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                SaveFormSettings();
            }
        }
        #endregion

        #region explorer bar management
        /// <summary>
        /// Chooses between restoring the previous session's bar from GroupLayoutFile and creating
        /// the default groups. Only the default path registers filters with the store; in the
        /// restored path, Form2_Load reattaches items to filters the store loads itself.
        /// </summary>
        void BuildExplorerBar()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                if (File.Exists(EMConfiguration.GroupLayoutFile))    // Has there been a previous session?
                {
                    #region Read the persisted explorer bar settings. 
                    this.uebGroups.LoadFromBinary(EMConfiguration.GroupLayoutFile);

                    foreach (UltraExplorerBarGroup ueg in this.uebGroups.Groups)
                    {
                        foreach (UltraExplorerBarItem uebi in ueg.Items)
                        {
                            // The Tag objects Aren't persisted by LoadFromBinary.  See the MSDN pages.  
                            // Only the text, key, visibility, expandedness etc are remembered.
                            if (uebi.Tag is FilteredMessages)
                            {
                                // After a restore, items that carry a filter lose it and show a
                                // loading label until Form2_Load matches them by key. For example
                                // "SysLog (1234)" is cut at the first '(' to "SysLog " and then
                                // becomes "SysLog  (Loading...) ".
                                uebi.Tag = null;
                                uebi.Text = uebi.Text.Substring(0, uebi.Text.IndexOf('(')) + " (Loading...) ";
                            }
                        }
                    }

                    #endregion
                    #region Rules group bindings
                    // The restored layout must contain a group keyed "RulesGroup". Its items are
                    // removed and rebuilt by m_dh_OnNewRuleDetected, and the group is locked
                    // against dragging, dropping and editing.
                    UltraExplorerBarGroup eventGroup = this.uebGroups.Groups["RulesGroup"];
                    eventGroup.Items.Clear();  // The rules will now be loaded when data arrives.
                    eventGroup.Settings.AllowDrag = DefaultableBoolean.False;
                    eventGroup.Settings.AllowItemDrop = DefaultableBoolean.False;
                    eventGroup.Settings.AllowEdit = DefaultableBoolean.False;
                    #endregion
                }
                else
                {
                    #region No persisted settings.  Just populate the explorer bar with default items.

                    this.uebGroups.Groups.Clear();

                    // FileSure rule activity group
                    #region create and add FileSure rule group
                    UltraExplorerBarGroup eventGroup = new UltraExplorerBarGroup("RulesGroup");
                    eventGroup.Text = "FileSure Rule activity";
                    eventGroup.Settings.ItemSort = ItemSortType.Ascending;
                    eventGroup.Tag = "File";
                    this.uebGroups.Groups.Add(eventGroup);
                    #endregion
                    
                    #region baked in filtered events
                    this.uebGroups.ItemSettings.AppearancesSmall.Appearance.Image = 265;

                    UltraExplorerBarGroup sysGroup = new UltraExplorerBarGroup("FileSureSystem");
                    sysGroup.Text = "FileSure system";
                    sysGroup.Settings.ItemSort = ItemSortType.Ascending;
                    sysGroup.Tag = "FileSure";

                    UltraExplorerBarItem uebFSEvents = new UltraExplorerBarItem("FileSureEvents");

                    FilteredMessages fmEvents = new FilteredMessages();
                    fmEvents.LogType = ViewLogType.FileSureEvent;
                    fmEvents.ImageIndex = 263;
                    fmEvents.Name = "FileSure Events";

                    uebFSEvents.Tag = fmEvents;
                    // The item key is set to the filter ID so that, after a later LoadFromBinary,
                    // Form2_Load can find this filter again by key.
                    uebFSEvents.Key = fmEvents.ID;

                    this.m_dh.AddFilteredMessages(fmEvents);
                    sysGroup.Items.Add(uebFSEvents);

                    sysGroup.ItemSettings.AppearancesSmall.Appearance.Image = fmEvents.ImageIndex;
                    this.uebGroups.Groups.Add(sysGroup);


                    FilteredMessages fmSysLog = new FilteredMessages();
                    fmSysLog.LogType = ViewLogType.SysLog;
                    fmSysLog.Name = "SysLog";
                    fmSysLog.ImageIndex = 262;
                    this.m_dh.AddFilteredMessages(fmSysLog);

                    UltraExplorerBarGroup nonGroup = new UltraExplorerBarGroup("NonSystemEvents");
                    nonGroup.ItemSettings.AppearancesSmall.Appearance.Image = fmSysLog.ImageIndex;
                    nonGroup.Text = "System events";
                    nonGroup.Settings.ItemSort = ItemSortType.Ascending;
                    nonGroup.Tag = "SysLog";

                    UltraExplorerBarItem uebSysLog = new UltraExplorerBarItem("SysLog");
                    uebSysLog.Tag = fmSysLog;
                    uebSysLog.Key = fmSysLog.ID;
                    nonGroup.Items.Add(uebSysLog);
                    this.uebGroups.Groups.Add(nonGroup);



                    UltraExplorerBarGroup folderGroup = new UltraExplorerBarGroup("InterestingEvents");
                    folderGroup.Text = "Interesting events";
                    folderGroup.Settings.ItemSort = ItemSortType.Ascending;
                    folderGroup.Tag = "InterestingEvents";
                    // Each file in the "View Library" folder next to the executable is imported as
                    // a view in the Interesting events group. No files are imported when the
                    // folder is absent.
                    string viewDir = Path.Combine(Application.StartupPath, "View Library");

                    if (Directory.Exists(viewDir))
                    {
                        string[] fileNames = Directory.GetFiles(viewDir);
                        foreach (string fileName in fileNames)
                        {
                            ImportItem(folderGroup, fileName);
                        }
                    }

                    this.uebGroups.Groups.Add(folderGroup);
                    #endregion
                }
                #endregion
            }
        }

        /// <summary>
        /// Called on every timer tick. Each item bound to a filter takes its text from the filter's
        /// ToString; items still without a filter keep their loading label.
        /// </summary>
        void RefreshExplorerBar()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                foreach (UltraExplorerBarGroup ueg in this.uebGroups.Groups)
                {
                    foreach (UltraExplorerBarItem uebi in ueg.Items)
                    {
                        if (uebi.Tag is FilteredMessages)
                        {
                            FilteredMessages fm = uebi.Tag as FilteredMessages;
                            uebi.Text = fm.ToString();
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Collects the IDs of the filters bound to bar items, in group and item order. m_dh.Save
        /// receives this list both after editing a view and on close.
        /// </summary>
        List<string> GetActiveFilteredMessagesIDs()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                List<string> activefm = new List<string>();

                foreach (UltraExplorerBarGroup ueg in this.uebGroups.Groups)
                {
                    foreach (UltraExplorerBarItem uebi in ueg.Items)
                    {
                        if (uebi.Tag is FilteredMessages)
                        {
                            FilteredMessages fm = uebi.Tag as FilteredMessages;
                            activefm.Add(fm.ID);
                        }
                    }
                }
                return activefm;
            }
        }
        #endregion

        #region new explorerbar items
        /// <summary>
        /// Handles the store's new-rule event by syncing the whole RulesGroup with every rule
        /// filter, not just the new one. An existing item keyed by the filter ID is updated in
        /// place, so repeated events add no duplicates. Nothing is added while the bar's handle is
        /// not yet created.
        /// </summary>
        void m_dh_OnNewRuleDetected(object sender, ObjectEventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                m_bShowNewItemPrompt = false;  // don't prompt user to name these FilteredMessages objects
                ViewNode vn = e.GenericObject as ViewNode;

                if (this.uebGroups.IsHandleCreated)
                {
                    // Invoke is synchronous, so the prompt flag is set back to true only after all
                    // items have been added on the UI thread.
                    this.uebGroups.Invoke(new System.Windows.Forms.MethodInvoker(delegate() 
                    {
                        UltraExplorerBarGroup groupRules = this.uebGroups.Groups["RulesGroup"];

                        foreach (FilteredMessages fm in m_dh.RuleFilters)
                        {
                            UltraExplorerBarItem newItem = null;

                            if (groupRules.Items.Exists(fm.ID))
                                newItem = groupRules.Items[fm.ID];
                            else
                                newItem = groupRules.Items.Add(fm.ID);

                            if (newItem != null)
                            {
                                newItem.Text = fm.ToString();
                                newItem.Tag = fm;
                                newItem.Settings.AllowDragMove = ItemDragStyle.Move;
                                newItem.Settings.AllowEdit = DefaultableBoolean.False;
                            }
                        }
                    }));
                }
                m_bShowNewItemPrompt = true;
            }
        }

        private void uebGroups_ContextMenuInitializing(object sender, CancelableContextMenuInitializingEventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // Right-clicking a built-in group, one with a non-null Tag, shows no menu. Other
                // groups get Import View at the top, followed by a separator above the standard
                // entries.
                if (e.ClickArea == ClickArea.Group)
                {
                    if (e.Group.Tag != null)
                    {
                        e.Cancel = true;
                        return;
                    }

                    m_rightClickGroup = e.Group;

                    this.uebGroups.ResetGroupHeaderContextMenu();
                    Infragistics.Win.IGControls.IGMenuItem mi = new Infragistics.Win.IGControls.IGMenuItem("Import View...", new EventHandler(OnImportView));
                    e.ContextMenu.MenuItems.Add(0, mi);
                    // The clicked group travels on the menu item's Tag, and OnImportView reads it
                    // from there.
                    mi.Tag = e.Group;

                    MenuItem miSep = new MenuItem("-");
                    e.ContextMenu.MenuItems.Add(1,miSep);
                }
                else if (e.ClickArea == ClickArea.Item)
                {
                    // Items inside built-in groups lose all standard entries and offer only Export
                    // View.
                    if (e.Item.Group.Tag != null)
                    {
                        e.ContextMenu.MenuItems.Clear();
                        Infragistics.Win.IGControls.IGMenuItem miExp = new Infragistics.Win.IGControls.IGMenuItem("Export View...", new EventHandler(OnExportView));
                        e.ContextMenu.MenuItems.Add(0, miExp);
                        miExp.Tag = e.Item.Tag;
                        return;
                    }

                    // Stored so that OnManageItem can update this item's image and text once the
                    // dialog closes.
                    m_rightClickItem = e.Item;
                    this.uebGroups.ResetItemContextMenu();

                    Infragistics.Win.IGControls.IGMenuItem miManage = new Infragistics.Win.IGControls.IGMenuItem("Edit View...", new EventHandler(OnManageItem));
                    e.ContextMenu.MenuItems.Add(0, miManage);
                    miManage.Tag = e.Item.Tag;

                    Infragistics.Win.IGControls.IGMenuItem miExport = new Infragistics.Win.IGControls.IGMenuItem("Export View...", new EventHandler(OnExportView));
                    e.ContextMenu.MenuItems.Add(1, miExport);
                    miExport.Tag = e.Item.Tag;

                    MenuItem miSep = new MenuItem("-");
                    e.ContextMenu.MenuItems.Add(2,miSep);
                }
            }
        }

        /// <summary>
        /// Opens DefineFilters with the field set that matches the view's log type and the view's
        /// current filter, image and name. The view is changed only on OK: its fields are written
        /// back, the bar item is updated and its high-water state is reset. The list of active
        /// views is saved whether the dialog was accepted or cancelled.
        /// </summary>
        internal void OnManageItem(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                Infragistics.Win.IGControls.IGMenuItem item = sender as Infragistics.Win.IGControls.IGMenuItem;

                if (item.Tag != null)
                {
                    FilteredMessages fm = (FilteredMessages)item.Tag;
                    DefineFilters dfDlg = null;

                    switch (fm.LogType)
                    {
                        case ViewLogType.FileSure:
                            dfDlg = new DefineFilters(EMConfiguration.RALRAREXFileFields);
                            break;
                        case ViewLogType.FileSureEvent:
                            dfDlg = new DefineFilters(EMConfiguration.RALRAREXFileEventFields);
                            break;
                        case ViewLogType.WorkSure:
                            dfDlg = new DefineFilters(EMConfiguration.RALRAREXActivityFields);
                            break;
                        case ViewLogType.SysLog:
                            dfDlg = new DefineFilters(EMConfiguration.SysLogFields);
                            break;
                    }

                    dfDlg.FilterSet = fm.DataFilter;

                    dfDlg.SmallImages = this.ilExplorerBarSmall;
                    dfDlg.ImageIndex = fm.ImageIndex;
                    dfDlg.FilterName = fm.Name;

                    if (dfDlg.ShowDialog() == DialogResult.OK)
                    {
                        fm.DataFilter = dfDlg.FilterSet;
                        fm.ImageIndex = dfDlg.ImageIndex;
                        fm.Name = dfDlg.FilterName;

                        // Refers to the item captured in uebGroups_ContextMenuInitializing, which
                        // is the item whose menu opened this dialog.
                        m_rightClickItem.Settings.AppearancesSmall.Appearance.Image = this.ilExplorerBarSmall.Images[fm.ImageIndex];
                        m_rightClickItem.Text = fm.Name;

                        ResetHighWater(fm);
                    }

                    List<string> activefm = GetActiveFilteredMessagesIDs();
                    m_dh.Save(activefm);
                }
            }
        }

        /// <summary>
        /// Files that load as null are ignored. Each import gets a fresh GUID as its ID and key, so
        /// importing the same file twice gives two separate views. The item text is not set here;
        /// the next timer tick fills it from the filter.
        /// </summary>
        void ImportItem(UltraExplorerBarGroup uebg, string fileName)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                FilteredMessages fm = (FilteredMessages)UsefulFunctions.LoadFromFile(fileName);
                if (fm == null)
                    return;

                fm.ID = Guid.NewGuid().ToString();
                // The filter is registered with the store before its high-water state is reset and
                // before it appears in the bar.
                this.m_dh.AddFilteredMessages(fm);
                ResetHighWater(fm);

                // The prompt flag is off only around Items.Add, so this programmatic item is added
                // without the naming prompt.
                this.m_bShowNewItemPrompt = false;
                UltraExplorerBarItem uebItem = uebg.Items.Add();
                this.m_bShowNewItemPrompt = true;
                uebItem.Key = fm.ID;
                uebItem.Tag = fm;
                uebItem.Settings.AllowEdit = DefaultableBoolean.True;
                uebItem.Settings.AppearancesSmall.Appearance.Image = this.ilExplorerBarSmall.Images[fm.ImageIndex];
            }
        }

        private void OnImportView(object sender, System.EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                Infragistics.Win.IGControls.IGMenuItem item = (Infragistics.Win.IGControls.IGMenuItem)sender;

                using (RALRAREXLog.Log.InfoCall())
                {
                    if (ofdImportView.ShowDialog() == DialogResult.OK)
                    {
                        // The group comes from the menu item's Tag, set when the group header's
                        // context menu was built.
                        UltraExplorerBarGroup uebg = (UltraExplorerBarGroup)item.Tag;
                        ImportItem(uebg, ofdImportView.FileName);
                    }
                }
            }
        }

        private void OnExportView(object sender, System.EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                Infragistics.Win.IGControls.IGMenuItem item = (Infragistics.Win.IGControls.IGMenuItem)sender;
                FilteredMessages fm = (FilteredMessages)item.Tag;
                if (fm == null)
                    return;

                using (RALRAREXLog.Log.InfoCall())
                {
                    // The save dialog suggests the view's name as the file name, and the file is
                    // written with UsefulFunctions.SaveToFile.
                    sfdExportView.FileName = fm.Name;
                    if (sfdExportView.ShowDialog() == DialogResult.OK)
                    {
                        UsefulFunctions.SaveToFile(fm, sfdExportView.FileName);
                    }
                }
            }
        }

        #endregion

        #region menu and grid stuff
        /// <summary>
        /// Returns the grid's full display layout, written by SaveAsXml into memory and decoded as
        /// UTF-8. Form2_Load uses it to record each grid's designer layout as a default.
        /// </summary>
        private string GetGridLayoutAsXML(UltraGrid ug)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                using (MemoryStream ms = new MemoryStream())
                {
                    ug.DisplayLayout.SaveAsXml(ms, PropertyCategories.All);
                    using (XmlTextWriter txtWriter = new XmlTextWriter(ms, new UTF8Encoding(false)))
                    {
                        txtWriter.Formatting = Formatting.Indented;
                        return UTF8Encoding.UTF8.GetString(ms.ToArray());
                    }
                }
            }
        }

        /// <summary>
        /// Needs m_currentFM to be set. The group-by box is shown only when the view asks for it. A
        /// view with its own non-empty LayoutXML uses that layout; otherwise the grid gets the
        /// default recorded for it in Form2_Load.
        /// </summary>
        private void ApplyConfig(UltraGrid grid)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                grid.DisplayLayout.GroupByBox.Hidden = !m_currentFM.ShowGroupBy;
                string utf8XML = "";
                if (!string.IsNullOrEmpty(m_currentFM.LayoutXML))
                {
                    utf8XML = m_currentFM.LayoutXML;
                }
                else
                {
                    if (grid == ugFSActivity)
                        utf8XML = m_defaultFileGridLayoutXML;
                    if (grid == ugUserActivity)
                        utf8XML = m_defaultUserActivityXML;
                    if (grid == ugSysLog)
                        utf8XML = m_defaultSysLogGridLayoutXML;
                    if (grid == ugFilesureEvents)
                        utf8XML = m_defaultFileEventGridLayoutXML;
                }

                Stream utf8 = UsefulFunctions.GenerateStreamFromString(utf8XML);
                grid.DisplayLayout.LoadFromXml(utf8);
                // Load style is set to on-demand after the layout has been applied.
                grid.DisplayLayout.LoadStyle = LoadStyle.LoadOnDemand;
            }
        }

        #endregion

        /// <summary>
        /// Runs after FormClosing has saved window placement. The bar layout is written to
        /// GroupLayoutFile for BuildExplorerBar to restore next time, the active view IDs are
        /// saved, and the store is stopped last.
        /// </summary>
        private void Form2_FormClosed(object sender, FormClosedEventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                this.uebGroups.SaveAsBinary(EMConfiguration.GroupLayoutFile);
                List<string> activefm = GetActiveFilteredMessagesIDs();
                m_dh.Save(activefm);
                m_dh.Stop();
            }
        }

        /// <summary>
        /// Keeps bar counts and grid sizes current. Item texts are refreshed, then the data source
        /// that matches the current view's log type gets a row count equal to the view's number of
        /// matched item indexes. Nothing changes when no view is shown or it has no index list.
        /// </summary>
        private void tmUpdateCounts_Tick(object sender, EventArgs e)
        {
            RefreshExplorerBar();

            if ((m_currentFM != null) && (m_currentFM.ItemIndexes != null))
            {
                if (m_currentFM.LogType == ViewLogType.WorkSure)
                {
                    // For user activity the count is set, then lowered by one and raised again:
                    // with 10 indexes the row count goes 10, 9, 10. An empty list is set once to
                    // 0.
                    udsUserActivity.Rows.SetCount(m_currentFM.ItemIndexes.Count);
                    if (m_currentFM.ItemIndexes.Count > 0)
                    {
                        udsUserActivity.Rows.SetCount(m_currentFM.ItemIndexes.Count - 1);
                        udsUserActivity.Rows.SetCount(m_currentFM.ItemIndexes.Count);
                    }
                }
                else if (m_currentFM.LogType == ViewLogType.FileSure)
                {
                    // FileSure views feed udsDorleMexActivity, FileSureEvent views feed
                    // udsFileSureEvents and SysLog views feed udsSysLog, each sized to the same
                    // index count.
                    udsDorleMexActivity.Rows.SetCount(m_currentFM.ItemIndexes.Count);
                }
                else if (m_currentFM.LogType == ViewLogType.FileSureEvent)
                {
                    udsFileSureEvents.Rows.SetCount(m_currentFM.ItemIndexes.Count);
                }
                else if (m_currentFM.LogType == ViewLogType.SysLog)
                {
                    udsSysLog.Rows.SetCount(m_currentFM.ItemIndexes.Count);
                }
            }
        }
    }
}
