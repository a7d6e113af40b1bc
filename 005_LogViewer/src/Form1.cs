/*
 * Shows a report for a chosen date range in three grids on three tabs. Form1_Load sets default
 * dates and calls SetupDataSource, which gives three UltraDataSource objects their columns and
 * binds them to the grids. The data sources store no values. bnApply_Click fetches a DataSet from
 * the service into m_ds and sets each source's row count. Each grid then asks for every cell it
 * needs through a CellDataRequested handler, which reads the same row index from Tables[0], [1] or
 * [2] of m_ds. bnExport_Click writes Tables[0] of that same DataSet to a file. Both the cell
 * handlers and export depend on Apply having filled m_ds first.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinDataSource;
using FileSureInterface;
using FileSureCommon;
using Utility;

using System.Diagnostics;


namespace LogViewer
{
  public partial class Form1 : Form
  {

    /// <summary>
    /// Holds the last report from bnApply_Click: Tables[0] is file activity, Tables[1] local
    /// events, Tables[2] event log entries. It is null until the first successful Apply.
    /// </summary>
    private DataSet m_ds;

    public Form1()
    {
      InitializeComponent();
    }

    private void Form1_Load( object sender, EventArgs e )
    {
      // Apply passes only the date part, so this end value becomes midnight at the start of
      // tomorrow, a bound that takes in all of today. Example: opened on the 10th gives a range
      // from the 10th of last month to the 11th.
      dtEndDate.Value = DateTime.Now.AddDays( 1 );
      dtStartDate.Value = DateTime.Now.AddMonths( -1 );
      SetupDataSource();
    }
    private void SetupDataSource()
    {
      // setup file activity datasource
      uDataSource.ReadOnly = true;
      // Rows are cleared on every call, but the schema is built only when the band has no columns
      // yet. Calling this again keeps the existing columns and grid binding.
      uDataSource.Rows.Clear();
      if ( uDataSource.Band.Columns.Count == 0 )
      {
        uDataSource.Band.Columns.Clear();
        uDataSource.Band.ChildBands.Clear();

        // These keys must match the case labels in uDataSource_CellDataRequested and the column
        // names in the uAuditGrid band layout, or cells stay empty.
        uDataSource.Band.Columns.Add( "Time", typeof( System.DateTime ) );
        uDataSource.Band.Columns.Add( "Filename", typeof( string ) );
        uDataSource.Band.Columns.Add( "User", typeof( string ) );
        uDataSource.Band.Columns.Add( "Operation", typeof( string ) );
        uDataSource.Band.Columns.Add( "OperationNo", typeof( int ) );

        // The handler tests for this child band key to tell detail rows apart from top-level file
        // rows.
        UltraDataBand ub = uDataSource.Band.ChildBands.Add( "OperationContext" );
        ub.Columns.Add( "Details", typeof( string ) );
        ub.Columns.Add( "Program Used", typeof( string ) );
        ub.Columns.Add( "Computer", typeof( string ) );
        ub.Columns.Add( "DriveType", typeof( string ) );

        // assign datasource to grid
        uAuditGrid.DataSource = uDataSource;
      }

      // setup local events log datasource
      udsEvents.ReadOnly = true;
      udsEvents.Rows.Clear();
      // Uses the same build-once guard as the file activity source, so only the rows are reset on
      // later calls.
      if ( udsEvents.Band.Columns.Count == 0 )
      {

        udsEvents.Band.Columns.Clear();
        udsEvents.Band.ChildBands.Clear();

        // form events grid
        udsEvents.Band.Columns.Add( "Machine", typeof( string ) );
        // These keys are the ones udsEvents_CellDataRequested switches on.
        udsEvents.Band.Columns.Add( "Time", typeof( System.DateTime ) );
        udsEvents.Band.Columns.Add( "Level", typeof( string ) );
        udsEvents.Band.Columns.Add( "Details", typeof( string ) );

        ugEvents.DataSource = udsEvents;
      }

      // setup event log activity
      udsEventLogData.Band.Columns.Clear();
      // This source is rebuilt on every call. The columns added in InitializeComponent are dropped
      // and replaced by six display columns whose keys match udsEventLogData_CellDataRequested.
      udsEventLogData.Band.ChildBands.Clear();

      // event log data
      udsEventLogData.Band.Columns.Add( "Machine", typeof( string ) );
      udsEventLogData.Band.Columns.Add( "Type", typeof( string ) );
      udsEventLogData.Band.Columns.Add( "Time", typeof( System.DateTime ) );
      udsEventLogData.Band.Columns.Add( "Source", typeof( string ) );
      udsEventLogData.Band.Columns.Add( "Event", typeof( int ) );
      udsEventLogData.Band.Columns.Add( "Details", typeof( string ) );


      // assign datasource to grid
      ugEventLog.DataSource = udsEventLogData;
    }

    private void bnApply_Click( object sender, EventArgs e )
    {
      Trace.WriteLine( "Apply" );


      string strError = "";
      // Always connects to the loopback address. On failure the service is null, strError carries
      // the message to show, and m_ds keeps its previous report.
      IFileSureService fileSureService = Helper.ConnectToService( "127.0.0.1", ref strError );
      if ( fileSureService == null )
      {
        MessageBox.Show( strError );
        return;
      }


      // Requests the report for this machine's name, with both dates cut to midnight.
      m_ds = fileSureService.GenerateReportAcrossMachines( dtStartDate.Value.Date, dtEndDate.Value.Date, System.Environment.MachineName );

      // set number of rows to the size of the table
      uDataSource.Rows.SetCount( m_ds.Tables[0].Rows.Count );
      // Setting the counts is what fills the grids. Each grid then requests the visible cells, and
      // the handlers map row index N to row N of the matching table.
      udsEvents.Rows.SetCount( m_ds.Tables[1].Rows.Count );
      udsEventLogData.Rows.SetCount( m_ds.Tables[2].Rows.Count );
    }


    #region local event and file log methods

    // the events are shown differently to the file events due to 
    // different table formats
    private void uds_CellDataRequested( object sender, CellDataRequestedEventArgs e )
    {
      Trace.WriteLine( "Uds " + e.Row.Index.ToString() );

      // set the cell value based on the row and cell 
      // the user is supplying the answers not the ultra felem  
      DataRow row = m_ds.Tables[0].Rows[e.Row.Index];
      try
      {
        FileSureCommon.AuditRecord auditRecord = new FileSureCommon.AuditRecord(
          m_ds.Tables[0].Rows[e.Row.Index] );
      }
      catch ( Exception )
      {
        Trace.WriteLine( "jello" );
      }
      switch ( e.Column.Key )
      {
        case "Machine":
          {
            // is file accessed on local machine
            if ( row["Machine"] == System.DBNull.Value )
            {
              e.Data = "";
            }
            else
            {
              e.Data = row["Machine"];
            }
            break;
          }

        case "Time":
          {
            e.Data = System.DateTime.Now;
            break;
          }
        case "Level":
          // level will be an integer
          // so user must convert to string
          int level = System.Convert.ToInt32( row["category"] );
          switch ( level )
          {
            case 0:
              e.Data = "Success";
              break;
            case 1:
              e.Data = "Error";
              break;
            case 2:
              e.Data = "Warning";
              break;
            case 3:
              e.Data = "no no no";
              break;
            case 4:
              e.Data = "Information";
              break;
            default:
              e.Data = "unknown";
              break;
          }
          break;
        case "Details":
          e.Data = row["eventText"];
          break;
      }
    }
    private void uDataSource_CellDataRequested( object sender, CellDataRequestedEventArgs e )
    {
      // set the cell value based on the row and cell 
      // the user is supplying the answers not the ultra felem  
      System.Diagnostics.Trace.WriteLine( e.Row.Index.ToString() );
      // With caching off, the grid asks for the value again each time it is needed. After a new
      // Apply it therefore shows the new m_ds rather than stale values.
      e.CacheData = false;
      // Only top-band rows have no parent band. These rows line up one-to-one with rows of
      // Tables[0] by index.
      if ( e.Row.Band.ParentBand == null )
      {

        // A fresh AuditRecord is built from the DataRow for every single cell request.
        FileSureCommon.AuditRecord auditRecord = new FileSureCommon.AuditRecord(
          m_ds.Tables[0].Rows[e.Row.Index] );

        System.Diagnostics.Trace.WriteLine( auditRecord.m_computerName );

        switch ( e.Column.Key )
        {
          case "Time":
            {
              e.Data = auditRecord.m_requestTime;
              break;
            }
          case "Filename":
            string filename = auditRecord.m_fileName;
            e.Data = filename;
            break;
          case "User":
            e.Data = auditRecord.m_UserName;
            break;
          case "Operation":
            // Shows the operation as text. The numeric OperationNo column is hidden in the grid
            // layout.
            e.Data = auditRecord.FriendlyOperation();
            break;
          case "OperationNo":
            e.Data = auditRecord.m_OpNumber;
            break;
        }
      }

      if ( e.Row.Band.Key == "OperationContext" )
      {
        // A child row's index counts from zero within its own collection. The record is therefore
        // taken from the parent row's index.
        FileSureCommon.AuditRecord auditRecord = new FileSureCommon.AuditRecord(
          m_ds.Tables[0].Rows[e.Row.ParentRow.Index] );

        if ( e.Column.Key == "Details" )
        {
          // For permission changes, builds a comma-separated list from the access flags. For
          // example, read and delete set gives "Read, Delete"; no flags set gives an empty string.
          if ( auditRecord.m_OpNumber == (int)OpType.ePermissions )
          {
            string sDetails = "";
            if ( auditRecord.m_ReadAccess == true )
              sDetails = "Read";
            if ( auditRecord.m_WriteAccess == true )
            {
              if ( sDetails.Length == 0 )
              {
                sDetails = "Write";
              }
              else
              {
                sDetails += ", Write";
              }
            }
            if ( auditRecord.m_DeleteAccess == true )
            {
              if ( sDetails.Length == 0 )
              {
                sDetails = "Delete";
              }
              else
              {
                sDetails += ", Delete";
              }
            }
            e.Data = sDetails;
          }
          // set the new filename for renames
          if ( auditRecord.m_OpNumber == (int)OpType.eRenameFile )
          {
            string sRenameTo = auditRecord.m_renameTo;
            e.Data = sRenameTo;
          }
          if ( auditRecord.m_OpNumber == 21 )
            e.Data = auditRecord.m_renameTo;
        }

        if ( e.Column.Key == "Program Used" )
        {
          // An empty executable name is shown as a remote access rather than as a blank cell.
          if ( auditRecord.m_exeName.Length == 0 )
            e.Data = "File accessed from a remote computer";
          else
            e.Data = auditRecord.m_exeName;
        }

        if ( e.Column.Key == "Computer" )
        {
          e.Data = auditRecord.m_computerName;
        }

        if ( e.Column.Key == "DriveType" )
        {
          e.Data = auditRecord.m_driveType;
        }

      }
    }

    private void uDataSource_InitializeRowsCollection( object sender, InitializeRowsCollectionEventArgs e )
    {
      // Every rows collection this event is raised for gets exactly one row. In the
      // OperationContext band, that single row shows the details read from its parent's audit
      // record.
      e.Rows.SetCount( 1 );
    }





    private void udsEvents_CellDataRequested( object sender, CellDataRequestedEventArgs e )
    {
      System.Diagnostics.Trace.WriteLine( "Events " + e.Row.Index.ToString() );
      // Caching is off here for the same reason as the file activity source: values are re-read
      // from the current m_ds.
      e.CacheData = false;

      // set the cell value based on the row and cell 
      // the user is supplying the answers not the ultra felem  
      DataRow row = m_ds.Tables[1].Rows[e.Row.Index];
      switch ( e.Column.Key )
      {
        case "Machine":
          {
            // is file accessed on local machine
            if ( row["Machine"] == System.DBNull.Value )
            {
              e.Data = "";
            }
            else
            {
              e.Data = row["Machine"];
            }
            break;
          }

        case "Time":
          {
            // The eventTime column holds an integer time, which the Utility helper turns into a
            // DateTime.
            ulong ulCTime = System.Convert.ToUInt64( row["eventTime"] );
            System.DateTime dt = Utility.UsefulFunctions.CTimeToDateTime( ulCTime );
            e.Data = dt;
            break;
          }
        case "Level":
          // level will be an integer
          // so user must convert to string
          int level = System.Convert.ToInt32( row["category"] );
          // Maps the integer category to display text; any value outside 0 to 4 shows "unknown".
          // For example, category 2 shows "Warning".
          switch ( level )
          {
            case 0:
              e.Data = "Success";
              break;
            case 1:
              e.Data = "Error";
              break;
            case 2:
              e.Data = "Warning";
              break;
            case 3:
              e.Data = "no no no";
              break;
            case 4:
              e.Data = "Information";
              break;
            default:
              e.Data = "unknown";
              break;
          }
          break;
        case "Details":
          e.Data = row["eventText"];
          break;
      }
    }

    #endregion


    private void udsEventLogData_CellDataRequested( object sender, CellDataRequestedEventArgs e )
    {

      e.CacheData = false;
      // Same index mapping, this time against Tables[2].
      DataRow row = m_ds.Tables[2].Rows[e.Row.Index];

      switch ( e.Column.Key )
      {
        case "Machine":
          e.Data = row["Machine"];
          break;
        case "Type":
          // The numeric type is matched against the helper's named constants. The bare numbers
          // listed, and any value not listed, leave e.Data unassigned.
          switch ( UsefulFunctions.ColumnToInt32( row["eventType"] ) )
          {
            case UsefulFunctions.EVENTLOG_SUCCESS:
              e.Data = "Success";
              break;
            case UsefulFunctions.EVENTLOG_ERROR_TYPE:
              e.Data = "Error";
              break;
            case UsefulFunctions.EVENTLOG_WARNING_TYPE:
              e.Data = "Warning";
              break;
            case 3:
              break;
            case UsefulFunctions.EVENTLOG_INFORMATION_TYPE:
              e.Data = "Information";
              break;
            case 5:
              break;
            case 6:
              break;
            case 7:
              break;
            case UsefulFunctions.EVENTLOG_AUDIT_SUCCESS:
              e.Data = "Audit Success";
              break;
            case UsefulFunctions.EVENTLOG_AUDIT_FAILURE:
              e.Data = "Audit Failure";
              break;
          }
          break;
        case "Time":
          e.Data = UsefulFunctions.CTimeToDateTime( UsefulFunctions.ColumnToUInt64( row["eventTime"] ) );
          break;
        case "Source":
          e.Data = row["source"];
          break;
        case "Event":
          e.Data = UsefulFunctions.ColumnToInt32( row["eventID"] );
          break;
        case "Details":
          e.Data = UsefulFunctions.ColumnToString( row["eventText"] );
          break;
        default:
          // All six columns set up by SetupDataSource have cases above. This branch is reached
          // only by a column added without one, and its key must then match a column name in
          // Tables[2].
          e.Data = row[e.Column.Key];
          break;
      }
    }


    private void bnClose_Click( object sender, EventArgs e )
    {
      this.Close();
    }


    private void bnExport_Click( object sender, EventArgs e )
    {
      SaveFileDialog saveFileDialog1 = new SaveFileDialog();

      // The order of these five filters sets FilterIndex 1 to 5 in the switch below, so reorder
      // both together.
      saveFileDialog1.Filter =
          "Comma Separated files (*.csv)|*.csv|Extended Markup Language files (*.xml)|*.xml|Hypertext Markup Language (*.htm)|*.htm|Microsoft Excel (*.xls)|*.xls|Microsoft Access (*.mdb)|*.mdb";
      saveFileDialog1.FilterIndex = 1;
      saveFileDialog1.RestoreDirectory = true;
      saveFileDialog1.FileName = "FileAuditData";

      // Only the file activity table, Tables[0], is exported; the two event tables are not.
      if ( saveFileDialog1.ShowDialog() == DialogResult.OK )
      {
        try
        {
          switch ( saveFileDialog1.FilterIndex )
          {
            case 1:
              DataTableExport.ExportToCSV( m_ds.Tables[0], saveFileDialog1.FileName );
              break;

            case 2:
              DataTableExport.ExportToXML( m_ds.Tables[0], saveFileDialog1.FileName );
              break;

            case 3:
              DataTableExport.ExportToHTML( m_ds.Tables[0], saveFileDialog1.FileName );
              break;

            case 4:
              DataTableExport.ExportToExcel( m_ds.Tables[0], saveFileDialog1.FileName,
                  FileSureConfiguration.ProductName );
              break;

            // Access export also takes the path of a blank database file under the configured root
            // path, along with the chosen file name.
            case 5:
              string sRootPath = FileSureConfiguration.GetRootPath();
              sRootPath = Path.Combine( sRootPath, "BlankUFAT.mdb" );
              DataTableExport.ExportToAccess( m_ds.Tables[0], saveFileDialog1.FileName, sRootPath );
              break;

            default:
              MessageBox.Show( "Unsupported Export option encountered." );
              break;
          }
        }
        catch ( Exception ex )
        {
          // Any exception thrown while exporting is reported in a message box with the target file
          // name instead of propagating.
          MessageBox.Show( "Unable to save file:" + saveFileDialog1.FileName +
              "\nDetails: " + ex.Message, "Problem Saving File" );
        }
      }
    }

    private void bnExportToExcel_Click( object sender, EventArgs e )
    {

    }




    private void bnExportToExcelEventLog_Click( object sender, EventArgs e )
    {

    }

    private void bnExportToExcelEvents_Click( object sender, EventArgs e )
    {

    }


    private void bnClose_Click_1( object sender, EventArgs e )
    {
      // The Close button is wired here, and it is also the form's CancelButton with DialogResult
      // OK, so pressing Escape closes the form as well.
      this.Close();
    }
  }
}
