/*
 * Drives the log-viewing part of the main form: an explorer bar lists saved filtered views, and
 * selecting one makes it the current view, sizes the matching virtual data source to its index
 * list and shows only that view's grid. The grids hold no message data themselves; each
 * CellDataRequested handler maps a grid row through the current view's ItemIndexes into the shared
 * SysMessageHolder lists and formats one cell at a time. Before the selection changes, the
 * outgoing grid's layout is saved into its view so ShowHideGrid can reapply it later. Adding a
 * view is split between ItemAdding, which copies a view or prompts for one, and ItemAdded, which
 * registers it with the data holder and saves the view list.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;
using Utility;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinExplorerBar;
using TracerX;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid.ExcelExport;
using Infragistics.Excel;

namespace EnterpriseMonitor
{
 public partial class Form2 : Form
 {
   /// <summary>
   /// Supplies syslog cells on demand. CacheData is cleared so the grid requests each value again
   /// instead of reusing a cached one. Row n shows SysLogMessages[ItemIndexes[n]]; for example,
   /// with ItemIndexes [7, 12], row 1 shows message 12.
   /// </summary>
   private void udsSysLog_CellDataRequested(object sender, CellDataRequestedEventArgs e)
   {
    e.CacheData = false;
    if (e.Row.Index < 0)
     return;

    // Without an index list there is no row-to-message mapping, so the cell is left empty.
    if (m_currentFM.ItemIndexes == null)
     return;

    // A mismatched log type would index the wrong message list, so the mismatch is logged and the
    // cell is left empty.
    if (m_currentFM.LogType != ViewLogType.SysLog)
    {
     RALRAREXLog.Log.Error("udsSysLog_CellDataRequested wrong m_currentFM");
     return;
    }

    SysLogMessageWithTime sm = SysMessageHolder.SysLogMessages[m_currentFM.ItemIndexes[e.Row.Index]];
    switch (e.Column.Key)
    {
     case "EventTime":
      e.Data = sm.EventTime;
      break;

     case "Facility":
      e.Data = sm.FacilityAsString();
      break;
      
     case "Level":
      e.Data = sm.LevelAsString();
      break;

     case "Message":
      e.Data = sm.m_text;
      break;

     // Any column key not listed above shows the text Unknown.
     default:
      e.Data = "Unknown";
      break;
    }
   }

   /// <summary>
   /// Supplies file-activity cells, using the same row-to-message mapping through ItemIndexes, but
   /// into RALRAREXFileMessages.
   /// </summary>
   private void udsDorleMexActivity_CellDataRequested(object sender, CellDataRequestedEventArgs e)
   {
    e.CacheData = false;
    if (e.Row.Index < 0)
     return;

    if (m_currentFM.ItemIndexes == null)
     return;
    
    if (m_currentFM.LogType != ViewLogType.FileSure)
    {
     RALRAREXLog.Log.Error("udsDorleMexActivity_CellDataRequested wrong m_currentFM");
     return;
    }

    RALRAREXFileMessage bssfm = SysMessageHolder.RALRAREXFileMessages[m_currentFM.ItemIndexes[e.Row.Index]];
    string key = e.Column.Key;
    // This switch has no default branch, so an unlisted column key leaves the cell empty rather
    // than showing Unknown.
    switch (key)
    {
     case "EventTime":
      e.Data = bssfm.EventTime;
      break;

     case "User":
      e.Data = bssfm.User;
      break;

     case "Machine":
      e.Data = bssfm.Machine;
      break;

     case "File":
      if (m_currentFM.ShowFilePath)  // show full path if m_currentFM.ShowFilePath is true 
       e.Data = bssfm.File;
      else
       e.Data = Path.GetFileName(bssfm.File);
      break;

     // Either denial flag prefixes the operation; for example, an operation of Write denied by
     // Windows shows as "Denied Write".
     case "Operation":
      if (bssfm.FileSureDenied || bssfm.WindowsDenied)
       e.Data = "Denied " + bssfm.Operation;
      else
       e.Data = bssfm.Operation;
      break;

     case "Executable":
      if (m_currentFM.ShowExePath)  // show full path if m_currentFM.ShowExePath is true 
       e.Data = bssfm.Executable;
      else
       e.Data = Path.GetFileName(bssfm.Executable);
      break;

     case "DriveType":
      e.Data = bssfm.DriveType;
      break;

     // The type code is trimmed before matching, so " 2 " gives Workstation. Codes 0 and 1 both
     // give Server, and anything else gives Unknown.
     case "FileSureType":
      switch (bssfm.FileSureType.Trim())
      {
       case "0":
       case "1":
        e.Data = "Server";
        break;

       case "2":
        e.Data = "Workstation";
        break;

       default:
        e.Data = "Unknown";
        break;
      }
      break;

     case "Details":

      // Null or empty details leave e.Data unset, so the cell stays blank.
      if (string.IsNullOrEmpty(bssfm.Details))
       break;

      // If this is a security event, show the Details
      // unfiltered, otherwise filter by m_currentFM.ShowFilePath. 
      if (bssfm.Operation.Contains("Security"))
      {
       e.Data = bssfm.Details;
      }
      else
      {
       // With ShowFilePath off, only the text after the last path separator remains; for example,
       // C:\Data\a.txt becomes a.txt.
       if (m_currentFM.ShowFilePath)  // show full path if m_currentFM.ShowFilePath is true 
        e.Data = bssfm.Details;
       else
        e.Data = Path.GetFileName(bssfm.Details);
      }
      break;

     case "RuleName":
      e.Data = bssfm.RuleName;
      break;

     case "FileSureDenied":
      e.Data = bssfm.FileSureDenied;
      break;

     case "WindowsDenied":
      e.Data = bssfm.WindowsDenied;
      break;
    }    
   }

   /// <summary>
   /// Supplies user-activity cells. ExecTime is turned into a string here, while the other fields
   /// are passed through as stored.
   /// </summary>
   private void udsUserActivity_CellDataRequested(object sender, CellDataRequestedEventArgs e)
   {
    e.CacheData = false;
    if (e.Row.Index < 0)
     return;

    if (m_currentFM.LogType != ViewLogType.WorkSure)
    {
     RALRAREXLog.Log.Error("udsUserActivity_CellDataRequested wrong m_currentFM");
     return;
    }

    RALRAREXUserActivityMessage bssm = SysMessageHolder.RALRAREXUserActivityMessages[m_currentFM.ItemIndexes[e.Row.Index]];
    switch (e.Column.Key)
    {
     case "EventTime":
      e.Data = bssm.EventTime;
      break;

     case "User":
      e.Data = bssm.User;
      break;

     case "Machine":
      e.Data = bssm.Machine;
      break;

     case "Process":
      e.Data = bssm.m_process;
      break;

     case "Handle":
      e.Data = bssm.m_handle;
      break;

     case "ExecTime":
      e.Data = bssm.m_execTime.ToString();
      break;

     case "Title":
      e.Data = bssm.m_title;
      break;

     case "URL":
      e.Data = bssm.m_url;
      break;
    }
   }

   /// <summary>
   /// Rows denied by FileSure get a red background and white text. Rows denied only by Windows keep
   /// the default colors.
   /// </summary>
   private void ugBSSysLog_InitializeRow(object sender, InitializeRowEventArgs e) {

    if (e.Row.Index < 0)
     return;

    RALRAREXFileMessage bssfm = SysMessageHolder.RALRAREXFileMessages[m_currentFM.ItemIndexes[e.Row.Index]];
    if (bssfm.FileSureDenied)
    {
     e.Row.Appearance.BackColor = Color.Red;
     e.Row.Appearance.ForeColor = Color.White;
    }
   }

   private void uebGroups_ItemClick(object sender, ItemEventArgs e)
   {
   }

   /// <summary>
   /// Maps the current view's log type to its grid. It returns null when there is no current view
   /// or the type has no grid, so callers that use the result need a current view.
   /// </summary>
   private UltraGrid GetCurrentGrid()
   {
    if (m_currentFM != null)
    {
     switch (m_currentFM.LogType)
     {
      case ViewLogType.FileSure:
       return ugFSActivity;

      case ViewLogType.WorkSure:
       return ugUserActivity; 

      case ViewLogType.FileSureEvent:
       return ugFilesureEvents;

      case ViewLogType.SysLog:
       return ugSysLog;
     }
    }
    return null;
   }

   /// <summary>
   /// Runs before the explorer bar selection moves. The outgoing view's grid layout is captured as
   /// XML in its LayoutXML, so ShowHideGrid can reapply it when that view is selected again.
   /// </summary>
   private void uebGroups_ActiveItemChanging(object sender, CancelableItemEventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     if (m_currentFM != null)
     {
      switch (m_currentFM.LogType)
      {
       case ViewLogType.FileSure:
        m_currentFM.LayoutXML = GetGridLayoutAsXML(ugFSActivity);
        break;
       
       case ViewLogType.WorkSure:
        m_currentFM.LayoutXML = GetGridLayoutAsXML(ugUserActivity);
        break;
        
       case ViewLogType.FileSureEvent:
        m_currentFM.LayoutXML = GetGridLayoutAsXML(ugFilesureEvents);
        break;
        
       case ViewLogType.SysLog:
        m_currentFM.LayoutXML = GetGridLayoutAsXML(ugSysLog);
        break;
      }
     }
    }
   }

   /// <summary>
   /// Makes the grid for gridType the only visible one and rebinds it to its virtual data source.
   /// It depends on m_currentFM already being set, because it reads that view's LayoutXML and seeds
   /// it from the grid type's default when empty, before ApplyConfig runs.
   /// </summary>
   private void ShowHideGrid(ViewLogType gridType)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     UltraGrid ugShow = null;
     string defaultLayout = "";
     List<Control> glGrids = new List<Control>();
     glGrids.Add(ugFSActivity);
     glGrids.Add(ugSysLog);
     glGrids.Add(ugUserActivity);
     glGrids.Add(ugFilesureEvents);

     switch (gridType)
     {
      case ViewLogType.FileSure:
       // To stop event being raised when we clear the datasource 
       ugFSActivity.DataSource = null;
       ugShow = ugFSActivity;
       defaultLayout = m_defaultFileGridLayoutXML;
       ugFSActivity.DataSource = udsDorleMexActivity;
       break;

      case ViewLogType.WorkSure:
       // To stop event being raised when we clear the datasource 
       ugUserActivity.DataSource = null;
       ugShow = ugUserActivity;
       defaultLayout = m_defaultUserActivityXML;
       ugUserActivity.DataSource = udsUserActivity;
       break;
       
      case ViewLogType.FileSureEvent:
       ugFilesureEvents.DataSource = null;
       ugShow = ugFilesureEvents;
       defaultLayout = m_defaultFileEventGridLayoutXML;
       ugFilesureEvents.DataSource = udsFileSureEvents;
       break;

      case ViewLogType.SysLog:
       // To stop event being raised when we clear the datasource 
       ugSysLog.DataSource = null;
       ugShow = ugSysLog;
       defaultLayout = m_defaultSysLogGridLayoutXML;
       ugSysLog.DataSource = udsSysLog;
       break;
     }
     
     // Every other grid is hidden. The grid being shown is made visible only after ApplyConfig, as
     // noted below.
     foreach (Control g in glGrids)
     {
      if (g != ugShow)
       g.Visible = false;
     }

     // A view with no saved layout takes the default for its type, so the first display of a new
     // view uses that default.
     if (string.IsNullOrEmpty(m_currentFM.LayoutXML))
      m_currentFM.LayoutXML = defaultLayout;

     ApplyConfig(ugShow);

     // Do these layout thigns after ApplyConfig does its stuff.     
     ugShow.Visible = true;
     ugShow.Dock = DockStyle.Fill;
     // Allow copying multiple cells together with their headers 
     ugShow.DisplayLayout.Override.AllowMultiCellOperations = AllowMultiCellOperation.CopyWithHeaders;
    }
   }

   /// <summary>
   /// Handle selecting a new item in the Explorer bar 
   /// </summary>
   private void uebGroups_ActiveItemChanged(object sender, ItemEventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     // Only items whose Tag is a FilteredMessages become the current view. Other items leave the
     // current view and grid unchanged.
     if (e.Item != null && e.Item.Tag is FilteredMessages && e.Item.Tag != null)
     {
      m_currentFM = e.Item.Tag as FilteredMessages;
      DisplayFM(m_currentFM);
     }
    }
   }

   /// <summary>
   /// Sets the matching virtual data source's row count to the number of indexes (250 matched
   /// messages give 250 rows), then switches the visible grid. A view with no index list returns
   /// before either step, so the previous grid stays shown.
   /// </summary>
   private void DisplayFM(FilteredMessages currentFM)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     if (currentFM.ItemIndexes == null)
     {
      return;
     }


     switch (currentFM.LogType)
     {
      case ViewLogType.FileSure:
       {
        udsDorleMexActivity.Rows.SetCount(currentFM.ItemIndexes.Count);
       }
       break;

      case ViewLogType.WorkSure:
       {
        udsUserActivity.Rows.SetCount(currentFM.ItemIndexes.Count);
       }
       break;

      case ViewLogType.FileSureEvent:
       {
        udsFileSureEvents.Rows.SetCount(currentFM.ItemIndexes.Count);
       }
       break;
       
      case ViewLogType.SysLog:
       {
        udsSysLog.Rows.SetCount(currentFM.ItemIndexes.Count);
       }
       break;
     }
     ShowHideGrid(currentFM.LogType);
    }
   }

   /// <summary>
   /// First half of adding a view. It puts either a copy of an existing view in m_fmItemAdded, or a
   /// name and log type in m_newItemName and m_newItemType, for uebGroups_ItemAdded to read.
   /// Cancelling any dialog cancels the add.
   /// </summary>
   private void uebGroups_ItemAdding(object sender, CancelableItemEventArgs e) {
    using (RALRAREXLog.Log.InfoCall()) {

     // When prompting is off, both this handler and ItemAdded return at once, so items are added
     // without creating views.
     if (!m_bShowNewItemPrompt)
      return;  

     // Cleared first so that ItemAdded can tell a copied view (non-null) from a new one (null).
     m_fmItemAdded = null;
     if (e.Item != null && e.Item.Tag != null)  // If the user right clicked on an existing item we should copy that item 
     {
      // Create a copy of the seleced explorer bar item 
      FilteredMessages fmCurrent = (FilteredMessages)e.Item.Tag;
      m_fmItemAdded = (FilteredMessages)UsefulFunctions.ObjCopy(fmCurrent);
     }
     else  // the user right clicked on a group 
     {
      string currentGroup = m_rightClickGroup.Tag as string; 
      // if this was a right-click on a group, let the user set the new item name and type
      if (string.IsNullOrEmpty(currentGroup))
      {
       PickLogSourceDlg dlgName = new PickLogSourceDlg();
       if (dlgName.ShowDialog() == DialogResult.Cancel)
       {
        e.Cancel = true;
        return;
       }
       m_newItemName = dlgName.ViewName;
       m_newItemType = dlgName.LogSource;
      }
      else
      {
       Generic_dialogs.GetSingleString dlgName = new Generic_dialogs.GetSingleString();
       dlgName.DialogTitle = "New View";
       dlgName.EditTitle = "Please enter the name of the new view.";
       dlgName.EditString = "New view";
       if (dlgName.ShowDialog() == DialogResult.Cancel)
       {
        e.Cancel = true;
        return;
       }     
       m_newItemName = dlgName.EditString;
       
       // The group tag decides the type. For example, a right-click on the "File" group creates a
       // FileSure view, while "FileSure" creates a FileSureEvent view; any other tag cancels the
       // add.
       switch (currentGroup)
       {
        case "File":
         m_newItemType = ViewLogType.FileSure;
         break;
        case "FileSure":
         m_newItemType = ViewLogType.FileSureEvent;
         break;
        case "SysLog":
         m_newItemType = ViewLogType.SysLog;
         break;
        case "WorkSure":
         m_newItemType = ViewLogType.WorkSure;
         break;       
        default:
         e.Cancel = true;
         return;
       }
      }
     }
   
    } // using (RALRAREXLog.Log.InfoCall())
   } // uebGroups_ItemAdding()

   /// <summary>
   /// Empties the data source for the view's log type, then calls the view's own ResetHighWater.
   /// </summary>
   private void ResetHighWater(FilteredMessages fm)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     
     switch (fm.LogType)
     {
      case ViewLogType.FileSure:
       udsDorleMexActivity.Rows.SetCount(0);
       break;

      case ViewLogType.WorkSure:
       udsUserActivity.Rows.SetCount(0);
       break;

      case ViewLogType.FileSureEvent:
       udsFileSureEvents.Rows.SetCount(0);
       break;
      
      case ViewLogType.SysLog:
       udsSysLog.Rows.SetCount(0);
       break;
     }
    
     // Now Reset the high water mark.
     fm.ResetHighWater();
    }
   }

   /// <summary>
   /// Second half of adding a view. A copied view gets a fresh GUID as both its ID and its item
   /// key, so it never shares an ID with the view it was copied from. It is then registered with
   /// the data holder.
   /// </summary>
   private void uebGroups_ItemAdded(object sender, ItemEventArgs e) {
    using (RALRAREXLog.Log.InfoCall())
    {
     if (!m_bShowNewItemPrompt)
      return;   

     if (m_fmItemAdded != null)
     {
      m_fmItemAdded.ID = Guid.NewGuid().ToString();
      m_dh.AddFilteredMessages(m_fmItemAdded);
      ResetHighWater(m_fmItemAdded);
      e.Item.Key = m_fmItemAdded.ID;
      e.Item.Tag = m_fmItemAdded;
      e.Item.Settings.AllowEdit = DefaultableBoolean.True;
     }
     else
     {
      // A new view starts from an empty FilterSetOr registered with the data holder. Its name and
      // type come from the values that ItemAdding stored.
      FilteredMessages fmNewFilter = m_dh.AddFilterOrSet(new FilterSetOr());
      fmNewFilter.Name = m_newItemName;
      fmNewFilter.LogType = m_newItemType;
      e.Item.Text = m_newItemName;
      e.Item.Tag = fmNewFilter;

      DefineFilters dlgFilters = null;
      // Each log type picks its field list for the filter dialog and a default explorer-bar image;
      // for example, a SysLog view starts with image 262.
      switch (fmNewFilter.LogType)
      {
       case ViewLogType.FileSure:
        dlgFilters = new DefineFilters(EMConfiguration.RALRAREXFileFields);
        fmNewFilter.ImageIndex = 265;
        break;

       case ViewLogType.FileSureEvent:
        dlgFilters = new DefineFilters(EMConfiguration.RALRAREXFileEventFields);
        fmNewFilter.ImageIndex = 263;
        break;
    
       case ViewLogType.WorkSure:
        dlgFilters = new DefineFilters(EMConfiguration.RALRAREXActivityFields);
        fmNewFilter.ImageIndex = 202;
        break;

       case ViewLogType.SysLog:
        dlgFilters = new DefineFilters(EMConfiguration.SysLogFields);
        fmNewFilter.ImageIndex = 262;
        break;
      }
      
      dlgFilters.FilterSet = fmNewFilter.DataFilter;
      dlgFilters.SmallImages = ilExplorerBarSmall;
      dlgFilters.ImageIndex = fmNewFilter.ImageIndex;
      dlgFilters.FilterName = fmNewFilter.Name;
      // On OK, the dialog's filter, image and name are copied back into the view, and the item's
      // key, image and text are refreshed to match.
      if (dlgFilters.ShowDialog() == DialogResult.OK)
      {
       fmNewFilter.DataFilter = dlgFilters.FilterSet;
       fmNewFilter.ImageIndex = dlgFilters.ImageIndex;
       fmNewFilter.Name = dlgFilters.FilterName;
       e.Item.Key = fmNewFilter.ID;
       e.Item.Settings.AppearancesSmall.Appearance.Image = ilExplorerBarSmall.Images[fmNewFilter.ImageIndex];
       e.Item.Text = fmNewFilter.Name;
       ResetHighWater(fmNewFilter);
      }
      else
      {
       // If the filter dialog is cancelled, the new filter and its item are removed again. The saved
       // list below is written in both cases.
       m_dh.RemoveFilter(fmNewFilter);
       e.Item.Group.Items.Remove(e.Item);
      }

      // Save the list of filters      
      List<string> fmIDs = GetActiveFilteredMessagesIDs();
      m_dh.Save(fmIDs);
     }

  
    } // using (RALRAREXLog.Log.InfoCall())
   } // uebGroups_ItemAdded()

   private void ugUserActivity_InitializeLayout(object sender, InitializeLayoutEventArgs e)
   {
   }

   private void uebGroups_ItemRemoved(object sender, ItemEventArgs e)
   {
    FilteredMessages fm = (FilteredMessages)e.Item.Tag;
   }

   /// <summary>
   /// Opens the settings dialog modelessly for the current grid; the second argument is true only
   /// for the file-activity grid. The grid's group-by visibility is copied into the view first, so
   /// the dialog starts from what is on screen.
   /// </summary>
   private void bnCustomizeView_Click(object sender, System.EventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     UltraGrid ugGrid = GetCurrentGrid();
     SettingsDlg dlg = new SettingsDlg(ugGrid, ugGrid == ugFSActivity);
     m_currentFM.ShowGroupBy = !ugGrid.DisplayLayout.GroupByBox.Hidden;
     dlg.ViewConfig = m_currentFM;
     dlg.OnSettingChanged += new EventHandler<SettingsChangedEventArgs>(dlg_OnSettingChanged);
     dlg.Show();
    }
   }
   
   /// <summary>
   /// Raised by the settings dialog. It pushes the view's ShowGroupBy onto whichever grid is
   /// current at that moment and repaints it.
   /// </summary>
   void dlg_OnSettingChanged(object sender, SettingsChangedEventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     UltraGrid ugGrid = GetCurrentGrid();
     ugGrid.DisplayLayout.GroupByBox.Hidden = !m_currentFM.ShowGroupBy;
     ugGrid.Refresh();
    }
   } // dlg_OnSettingChanged()

   /// <summary>
   /// Supplies file-event cells from RALRAREXFileEvents. Unlike the syslog handler, it also shows
   /// the machine name, and a log-type mismatch returns without logging.
   /// </summary>
   private void udsFileSureEvents_CellDataRequested(object sender, CellDataRequestedEventArgs e)
   {
    e.CacheData = false;
    if (e.Row.Index < 0)
     return;

    if (m_currentFM.LogType != ViewLogType.FileSureEvent)
    {
     return;
    }

    BSSysLogMessage sm = SysMessageHolder.RALRAREXFileEvents[m_currentFM.ItemIndexes[e.Row.Index]];
    switch (e.Column.Key)
    {
     case "EventTime":
      e.Data = sm.EventTime;
      break;

     case "Machine":
      e.Data = sm.m_machineName;
      break;

     case "Facility":
      e.Data = sm.FacilityAsString();
      break;
      
     case "Level":
      e.Data = sm.LevelAsString();
      break;

     case "Message":
      e.Data = sm.m_text;
      break;

     default:
      e.Data = "Unknown";
      break;
    }
   }

   /// <summary>
   /// Before editing, the item text is replaced with the view's Name, so the user edits the stored
   /// name.
   /// </summary>
   private void uebGroups_ItemEnteringEditMode(object sender, CancelableItemEventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     FilteredMessages fm = (FilteredMessages)e.Item.Tag;
     e.Item.Text = fm.Name;
    }
   }

   private void uebGroups_ItemEnteredEditMode(object sender, ItemEventArgs e)
   {

   }

   /// <summary>
   /// After editing, the edited text becomes the view's Name, which keeps the view and its item in
   /// step.
   /// </summary>
   private void uebGroups_ItemExitedEditMode(object sender, ItemEventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     FilteredMessages fm = (FilteredMessages)e.Item.Tag;
     fm.Name = e.Item.Text;
    }
   }
   
   /// <summary>
   /// Exports the current grid, using the current view's name.
   /// </summary>
   private void bnExportToExcel_Click(object sender, EventArgs e) {
    using (RALRAREXLog.Log.InfoCall()) {
     UltraGrid ug = GetCurrentGrid();
     EMUtility.SaveToExcelFile(ug, m_currentFM.Name);
    }

   }

   /// <summary>
   /// Asks for a printer first and stops unless that dialog returns OK. The chosen settings are
   /// then used for a landscape preview of the current grid at 100% zoom.
   /// </summary>
   private void bnPrint_Click(object sender, EventArgs e) {
    using (RALRAREXLog.Log.InfoCall())
    {
     UltraGridPrintDocument pd = new UltraGridPrintDocument(components);
     Infragistics.Win.Printing.UltraPrintPreviewDialog dlgPrintPreview = new Infragistics.Win.Printing.UltraPrintPreviewDialog(this.components);
     PrintDialog printDialog1 = new PrintDialog();
     printDialog1.UseEXDialog = true;    

     if (printDialog1.ShowDialog() != DialogResult.OK)
     {
      return;
     }
     pd.PrinterSettings = printDialog1.PrinterSettings;

     pd.Grid = GetCurrentGrid();
     pd.DefaultPageSettings.Landscape = true;
     // Margins are in hundredths of an inch, so 50 gives half-inch side margins.
     pd.DefaultPageSettings.Margins.Left = 50;
     pd.DefaultPageSettings.Margins.Right = 50;
     dlgPrintPreview.Document = pd;
     dlgPrintPreview.Name = "PrintPreviewDialog";
     dlgPrintPreview.PreviewSettings.Zoom = 1.0;
     dlgPrintPreview.Document.DocumentName = m_currentFM.Name;
     dlgPrintPreview.Text = "text";
     dlgPrintPreview.ShowDialog(this);
    }
   }
   
   private void ugBSSysLog_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     // A ListIndex of -1 means the row is not tied to a data row, so there is no message to show.
     if (e.Row.ListIndex == -1)
      return;

     // The row's list position is mapped through ItemIndexes, and the whole message is shown as a
     // key/value dictionary.
     RALRAREXFileMessage bssm = SysMessageHolder.RALRAREXFileMessages[m_currentFM.ItemIndexes[e.Row.ListIndex]];
     EnterpriseMonitor.Generic_dialogs.ShowDictionaryDlg dlg = new EnterpriseMonitor.Generic_dialogs.ShowDictionaryDlg(bssm.ToDict());
     dlg.ShowDialog();
    }
   }

   private void ugUserActivity_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     if (e.Row.ListIndex == -1)
      return;

     RALRAREXMessage bssm = SysMessageHolder.RALRAREXUserActivityMessages[m_currentFM.ItemIndexes[e.Row.ListIndex]];
     EnterpriseMonitor.Generic_dialogs.ShowDictionaryDlg dlg = new EnterpriseMonitor.Generic_dialogs.ShowDictionaryDlg(bssm.ToDict());
     dlg.ShowDialog();
    }
   }

   private void ugSysLog_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     if (e.Row.ListIndex == -1)
      return;

     SysLogMessageWithTime syslog = SysMessageHolder.SysLogMessages[m_currentFM.ItemIndexes[e.Row.ListIndex]];
     EnterpriseMonitor.Generic_dialogs.ShowDictionaryDlg dlg = new EnterpriseMonitor.Generic_dialogs.ShowDictionaryDlg(syslog.ToDict());
     dlg.ShowDialog();
    }
   }

   private void ugFilesureEvents_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
   {
    using (RALRAREXLog.Log.InfoCall())
    {
     if (e.Row.ListIndex == -1)
      return;

     SysLogMessageWithTime syslog = SysMessageHolder.RALRAREXFileEvents[m_currentFM.ItemIndexes[e.Row.ListIndex]];
     EnterpriseMonitor.Generic_dialogs.ShowDictionaryDlg dlg = new EnterpriseMonitor.Generic_dialogs.ShowDictionaryDlg(syslog.ToDict());
     dlg.ShowDialog();
    }
   }

   /// <summary>
   /// Ctrl+A selects every row of the syslog grid. Control.ModifierKeys reads the Ctrl state at the
   /// moment the key is pressed.
   /// </summary>
   private void ugSysLog_KeyDown(object sender, KeyEventArgs e)
   {
    if (((Control.ModifierKeys & Keys.Control) != 0) && (e.KeyCode == Keys.A))
    {
     ugSysLog.Selected.Rows.AddRange((UltraGridRow[])ugSysLog.Rows.All);
    }

   }

   /// <summary>
   /// Syncs the RulesGroup items with m_dh.RuleFilters, keyed by view ID. An existing item is
   /// updated in place, so reloading does not add duplicate items.
   /// </summary>
   private void LoadItemsFromDB()
   {
    // Loop through the rule filters and put them in the rules group in the explorer bar 
    UltraExplorerBarGroup g = uebGroups.Groups["RulesGroup"];
    UltraExplorerBarItem i;
    foreach(FilteredMessages fm in m_dh.RuleFilters)
    {
     i = null;
     if (g.Items.Exists(fm.ID))
      i = g.Items[fm.ID];
     else 
      i = g.Items.Add(fm.ID);

     if (i != null)
     {
      i.Text = fm.ToString();
      i.Tag = fm;  // Store the filtered messages in the Tag property of the bar item 
      // Rule items can be neither dragged nor renamed.
      i.Settings.AllowDragMove = ItemDragStyle.None;
      i.Settings.AllowEdit = DefaultableBoolean.False;
     }
    }
   } // LoadItemsFromDB()
  } // class Form2
} // namespace EnterpriseMonitor
