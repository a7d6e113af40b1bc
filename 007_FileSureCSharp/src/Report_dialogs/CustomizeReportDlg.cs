/*
 * A dialog in which the user picks file and folder operations and drive types, kept in two
 * DataFilters objects, and turns them into one SQL WHERE clause. The caller sets ReportName and
 * may set the public filters before showing it. Load copies the filters into the check boxes; OK
 * and Display SQL copy the boxes back and join the two filters' clauses with OR. Where and
 * ReportName then return the results.
 */
using System;
using System.Windows.Forms;


using TracerX;

using FileSureCommon;

namespace FileSureCSharp.Report_dialogs
{
    public partial class CustomizeReportDlg : Form
    {
        public CustomizeReportDlg()
        {
            using ( Utility.RALRAREXLog.Log.InfoCall() )
            {
                // Stays false until Load finishes, so BuildWhereClause knows whether the check
                // boxes hold real choices yet.
                m_bFormLoaded = false;
                InitializeComponent();
                // Starts empty so that Where returns an empty string if the dialog is cancelled
                // before OK or Display SQL is clicked.
                m_whereString = "";

                m_dfFiles = new DataFilters();
                m_dfFolders = new DataFilters();
            }
        }
        /// <summary>
        /// The setter ignores its value; the string comes only from bnOK_Click or
        /// ubnDisplaySQL_Click.
        /// </summary>
        public string Where
        {
            get { return m_whereString; }
            set { }
        }
        public string ReportName
        {
            get
            {
                return m_name;
            }
            set
            {
                m_name = value;
            }
        }
        private void CustomizeReportDlg_Load( object sender, EventArgs e )
        {
            using ( Utility.RALRAREXLog.Log.InfoCall() )
            {
                // DataToForm must run before the flag is set. Its Checked assignments fire the
                // CheckedChanged handlers while the form is still marked as not loaded.
                DataToForm();
                HandleGreyItems();
                m_bFormLoaded = true;
            }
        }
        private void DataToForm() 
        {
            using ( Utility.RALRAREXLog.Log.InfoCall() )
            {
                // m_name is trimmed here, so ReportName must be set before the dialog loads, or
                // Trim is called on null.
                uteReportName.Text = m_name.Trim();

                uceFileRead.Checked = m_dfFiles.m_bShowReads;
                uceFileWrite.Checked = m_dfFiles.m_bShowWrites;
                uceFileRenames.Checked = m_dfFiles.m_bShowRenames;
                uceFileDeleted.Checked = m_dfFiles.m_bShowDeletes;
                uceFileMoved.Checked = m_dfFiles.m_bShowMoves;
                uceFileCreated.Checked = m_dfFiles.m_bShowCreations;
                ucbFileFixedDrives.Checked = m_dfFiles.m_bShowFixedDrive;
                ucbFileRemovableDrives.Checked = m_dfFiles.m_bShowRemoveableDrive;
                ucbFileCDDVDDrives.Checked = m_dfFiles.m_bShowCDDVDDrive;
                ucbFileNetworkDrives.Checked = m_dfFiles.m_bShowNetworkDrive;

                uceFolderRenamed.Checked = m_dfFolders.m_bShowRenames;
                uceFolderDeleted.Checked = m_dfFolders.m_bShowDeletes;
                uceFolderMoved.Checked = m_dfFolders.m_bShowMoves;
                uceFolderCreated.Checked = m_dfFolders.m_bShowCreations;
                ucbFolderFixedDrives.Checked = m_dfFolders.m_bShowFixedDrive;
                ucbFolderRemovableDrives.Checked = m_dfFolders.m_bShowRemoveableDrive;
                ucbFolderNetworkDrives.Checked = m_dfFolders.m_bShowNetworkDrive;

                // These filter fields have no check box, so they are forced here. The file filter
                // matches only files.
                m_dfFiles.m_bShowNonCreations = false;
                m_dfFiles.m_bShowSecurityChanges = false;
                m_dfFiles.m_bShowFiles = true;
                m_dfFiles.m_bShowFolders = false;

                // The folder filter matches only folders, with reads, writes and CD/DVD drives
                // off, because the folder group has no boxes for them.
                m_dfFolders.m_bShowNonCreations = false;
                m_dfFolders.m_bShowSecurityChanges = false;
                m_dfFolders.m_bShowReads = false;
                m_dfFolders.m_bShowWrites = false;
                m_dfFolders.m_bShowCDDVDDrive = false;
                m_dfFolders.m_bShowFiles = false;
                m_dfFolders.m_bShowFolders = true;
            }
        }
        private void FormToData()
        {
            using ( Utility.RALRAREXLog.Log.InfoCall() )
            {
                // Trimmed, so a title typed as "  Weekly  " comes back from ReportName as
                // "Weekly".
                m_name = uteReportName.Text.Trim();

                m_dfFiles.m_bShowNonCreations = false;
                m_dfFiles.m_bShowSecurityChanges = false;
                m_dfFiles.m_bShowReads = uceFileRead.Checked;
                m_dfFiles.m_bShowWrites = uceFileWrite.Checked;
                m_dfFiles.m_bShowRenames = uceFileRenames.Checked;
                m_dfFiles.m_bShowDeletes = uceFileDeleted.Checked;
                m_dfFiles.m_bShowMoves = uceFileMoved.Checked;
                m_dfFiles.m_bShowCreations = uceFileCreated.Checked;
                // Opens follow the "created" box, so ticking "a file is created." also reports
                // opens.
                m_dfFiles.m_bShowOpens = m_dfFiles.m_bShowCreations;
                m_dfFiles.m_bShowFixedDrive = ucbFileFixedDrives.Checked;
                m_dfFiles.m_bShowRemoveableDrive = ucbFileRemovableDrives.Checked;
                m_dfFiles.m_bShowCDDVDDrive = ucbFileCDDVDDrives.Checked;
                m_dfFiles.m_bShowNetworkDrive = ucbFileNetworkDrives.Checked;

                m_dfFiles.m_bShowFiles = true;
                m_dfFiles.m_bShowFolders = false;

                m_dfFolders.m_bShowNonCreations = false;
                m_dfFolders.m_bShowSecurityChanges = false;
                m_dfFolders.m_bShowReads = false;
                m_dfFolders.m_bShowWrites = false;
                m_dfFolders.m_bShowRenames = uceFolderRenamed.Checked;
                m_dfFolders.m_bShowDeletes = uceFolderDeleted.Checked;
                m_dfFolders.m_bShowMoves = uceFolderMoved.Checked;
                m_dfFolders.m_bShowCreations = uceFolderCreated.Checked;
                m_dfFolders.m_bShowOpens = m_dfFolders.m_bShowCreations;
                m_dfFolders.m_bShowFixedDrive = ucbFolderFixedDrives.Checked;
                m_dfFolders.m_bShowRemoveableDrive = ucbFolderRemovableDrives.Checked;
                // Kept false because the folder group has no CD/DVD box.
                m_dfFolders.m_bShowCDDVDDrive = false;
                m_dfFolders.m_bShowFiles = false;
                m_dfFolders.m_bShowFolders = true;
                m_dfFolders.m_bShowNetworkDrive = ucbFolderNetworkDrives.Checked;
            }
        }
        private string BuildWhereClause()
        {
            using ( Utility.RALRAREXLog.Log.InfoCall() )
            {
                // Before Load, the clause is built from the filters as the caller set them, not
                // from the check boxes.
                if ( m_bFormLoaded )
                {
                    FormToData();
                }
                string sFilesWhere = m_dfFiles.BuildWhereClauseWithoutWhereKeyword().Trim();
                string sFoldersWhere = m_dfFolders.BuildWhereClauseWithoutWhereKeyword().Trim();
                // With file text A and folder text B, the result is "where (A) or (B)". If either
                // fragment is empty, the text still holds the empty parentheses.
                string sAuditWhere = "where (" + sFilesWhere + ") or (" + sFoldersWhere + ")";
                return sAuditWhere;
            }
        }
        private void HandleGreyItems()
        {
        }
        /// <summary>
        /// Each CheckedChanged handler below is wired in InitializeComponent and calls
        /// HandleGreyItems. Any rule put there runs on every check box change.
        /// </summary>
        private void uceFileRead_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void uceFileWrite_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void uceFileRenames_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void uceFileDeleted_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void uceFileMoved_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void uceFileCreated_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void uceFolderRenamed_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void uceFolderDeleted_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void uceFolderMoved_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void uceFolderCreated_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void ucbFixedDrives_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void ucbRemovableDrives_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void ucbCDDVDDrives_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void ucbNetworkDrives_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void ucbFolderFixedDrives_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void ucbFolderRemovableDrives_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        private void ucbFolderNetworkDrives_CheckedChanged( object sender, EventArgs e )
        {
            HandleGreyItems();
        }
        /// <summary>
        /// bnOK has DialogResult.OK, so the form closes after this handler has stored the clause
        /// for Where.
        /// </summary>
        private void bnOK_Click( object sender, EventArgs e )
        {
            m_whereString = BuildWhereClause();
        }
        string m_whereString;
        string m_name;
        /// <summary>
        /// Public so the caller can preset the filters before showing the dialog and read them
        /// after it closes.
        /// </summary>
        public DataFilters m_dfFiles;
        public DataFilters m_dfFolders;
        public bool m_bFormLoaded;

        private void ubnDisplaySQL_Click( object sender, EventArgs e )
        {
            // This also updates m_whereString, so Where keeps the clause even if the user then
            // clicks Cancel.
            m_whereString = BuildWhereClause();
            // The query is only shown to the user. For example, it reads "SELECT * FROM
            // [AuditRecords] where (A) or (B)".
            MessageBox.Show( "SELECT * FROM [AuditRecords] " + m_whereString );
        }
    }
}
