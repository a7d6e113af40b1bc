/*
 * Lets the user pick which file and folder operations a report includes, then turns those picks
 * into an SQL WHERE string. The caller sets ReportName and may replace the public m_dfFiles and
 * m_dfFolders before showing the form. On Load, DataToForm copies both filter objects into the
 * check boxes and m_bFormLoaded becomes true. OK or Display SQL then runs BuildWhereClause, which
 * reads the boxes back through FormToData and joins the two objects' clauses with "or". Afterwards
 * the caller reads Where and ReportName.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using FileSureCommon;
using TracerX;
using Utility;


namespace FileSureCSharp.Report_dialogs
{
    /// <summary>
    /// Allow simple definition of a report named in m_name.
    /// </summary>
    public partial class NewCustomizeReportDlg : System.Windows.Forms.Form
    {
        /// <summary>
        /// Constructor.
        /// </summary>
        public NewCustomizeReportDlg()
        {
            // The InfoCall scope is disposed by the using block, so it closes when the constructor
            // exits, even on an exception.
            using (RALRAREXLog.Log.InfoCall())
            {
                // Stays false until Load has filled the controls. If BuildWhereClause runs before
                // then, it uses the filter objects as given instead of the designer's default
                // check states.
                m_bFormLoaded = false;

                //// Required for Windows Form Designer support.
                InitializeComponent();

                //// Initialize fields.
                m_whereString = "";
                // Fresh filter objects; since the fields are public, a caller can replace them
                // with saved settings before the dialog is shown.
                m_dfFiles = new DataFilters();
                m_dfFolders = new DataFilters();

            }   //// TracerX function scope
        }

        /// <summary>
        /// Returns the string built by the last OK or Display SQL click, or "" before either has
        /// run; assigning to it has no effect.
        /// </summary>
        public string Where
        {
            get { return m_whereString; }
            set { }
        }

        /// <summary>
        /// Must be non-null before the form loads, because DataToForm calls Trim on it. After OK it
        /// holds the trimmed text from the title box.
        /// </summary>
        public string ReportName
        {
            get { return m_name; }
            set { m_name = value; }
        }

        /// <summary>
        /// This handler is called when the form has loaded and is about to become visible.
        /// </summary>
        private void CustomizeReportDlg_Load(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // Controls are filled before m_bFormLoaded becomes true, so nothing reads them
                // back while they still hold designer defaults.
                DataToForm();
                HandleGreyItems();

                //// From now on the input elements should take effect.
                m_bFormLoaded = true;

            }   //// TracerX function scope
        }
        
        /// <summary>
        /// Copies each filter flag into its matching check box, then forces the flags that have no
        /// control to fixed values.
        /// </summary>
        private void DataToForm()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                //// Top-level things.
                uteReportName.Text              = m_name.Trim();

                //// File action stuff.
                uceFileRead.Checked             = m_dfFiles.m_bShowReads;
                uceFileWrite.Checked            = m_dfFiles.m_bShowWrites;
                uceFileRenames.Checked          = m_dfFiles.m_bShowRenames;
                uceFileDeleted.Checked          = m_dfFiles.m_bShowDeletes;
                uceFileMoved.Checked            = m_dfFiles.m_bShowMoves;
                uceFileCreated.Checked          = m_dfFiles.m_bShowCreations;

                //// File location stuff.
                ucbFileFixedDrives.Checked      = m_dfFiles.m_bShowFixedDrive;
                // The folder group has no CD/DVD box, so only the file object's CD/DVD flag is
                // shown to the user.
                ucbFileRemovableDrives.Checked  = m_dfFiles.m_bShowRemoveableDrive;
                ucbFileCDDVDDrives.Checked      = m_dfFiles.m_bShowCDDVDDrive;
                ucbFileNetworkDrives.Checked    = m_dfFiles.m_bShowNetworkDrive;

                //// Folder action stuff.
                uceFolderRenamed.Checked        = m_dfFolders.m_bShowRenames;
                uceFolderDeleted.Checked        = m_dfFolders.m_bShowDeletes;
                uceFolderMoved.Checked          = m_dfFolders.m_bShowMoves;
                uceFolderCreated.Checked        = m_dfFolders.m_bShowCreations;

                //// Folder location stuff.
                ucbFolderFixedDrives.Checked     = m_dfFolders.m_bShowFixedDrive;
                ucbFolderRemovableDrives.Checked = m_dfFolders.m_bShowRemoveableDrive;
                ucbFolderNetworkDrives.Checked   = m_dfFolders.m_bShowNetworkDrive;



                //// Nail these down to prevent their accidental inclusion.
                m_dfFiles.m_bShowNonCreations       = false;
                m_dfFiles.m_bShowSecurityChanges    = false;
                m_dfFiles.m_bShowFiles              = true;
                m_dfFiles.m_bShowFolders            = false;

                m_dfFolders.m_bShowNonCreations     = false;
                m_dfFolders.m_bShowSecurityChanges  = false;
                m_dfFolders.m_bShowReads            = false;
                m_dfFolders.m_bShowWrites           = false;
                m_dfFolders.m_bShowCDDVDDrive       = false;
                m_dfFolders.m_bShowFiles            = false;
                m_dfFolders.m_bShowFolders          = true;

            }   //// TracerX function scope
        }

        /// <summary>
        /// Reverse of DataToForm: reads every check box into the two filter objects and reapplies
        /// the same fixed flags, so the result does not depend on DataToForm having run.
        /// </summary>
        private void FormToData()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                // The trimmed title becomes ReportName. An all-blank title gives "".
                m_name                               = uteReportName.Text.Trim();

                //// File operation filters.
                m_dfFiles.m_bShowNonCreations        = false;
                m_dfFiles.m_bShowSecurityChanges     = false;
                m_dfFiles.m_bShowReads               = uceFileRead.Checked;
                m_dfFiles.m_bShowWrites              = uceFileWrite.Checked;
                m_dfFiles.m_bShowRenames             = uceFileRenames.Checked;
                m_dfFiles.m_bShowDeletes             = uceFileDeleted.Checked;
                m_dfFiles.m_bShowMoves               = uceFileMoved.Checked;
                m_dfFiles.m_bShowCreations           = uceFileCreated.Checked;
                // Opens is tied to creations. Checking "a file is created" sets both flags, and
                // unchecking it clears both.
                m_dfFiles.m_bShowOpens				 = m_dfFiles.m_bShowCreations;

                //// File location filters.
                m_dfFiles.m_bShowFixedDrive          = ucbFileFixedDrives.Checked;
                m_dfFiles.m_bShowRemoveableDrive     = ucbFileRemovableDrives.Checked;
                m_dfFiles.m_bShowCDDVDDrive          = ucbFileCDDVDDrives.Checked;
                m_dfFiles.m_bShowNetworkDrive        = ucbFileNetworkDrives.Checked;

                //// Object type.
                m_dfFiles.m_bShowFiles               = true;
                m_dfFiles.m_bShowFolders             = false;



                //// Folder operation filters.
                m_dfFolders.m_bShowNonCreations      = false;
                m_dfFolders.m_bShowSecurityChanges   = false;
                m_dfFolders.m_bShowReads             = false;
                m_dfFolders.m_bShowWrites            = false;
                m_dfFolders.m_bShowRenames           = uceFolderRenamed.Checked;
                m_dfFolders.m_bShowDeletes           = uceFolderDeleted.Checked;
                m_dfFolders.m_bShowMoves             = uceFolderMoved.Checked;
                m_dfFolders.m_bShowCreations         = uceFolderCreated.Checked;
                // Same tie for folders: the creation box also controls the opens flag.
                m_dfFolders.m_bShowOpens             = m_dfFolders.m_bShowCreations;   

                //// Folder location filters.
                m_dfFolders.m_bShowFixedDrive        = ucbFolderFixedDrives.Checked;
                m_dfFolders.m_bShowRemoveableDrive   = ucbFolderRemovableDrives.Checked;
                // Forced off again here because no folder control exists for it.
                m_dfFolders.m_bShowCDDVDDrive        = false;
                m_dfFolders.m_bShowNetworkDrive      = ucbFolderNetworkDrives.Checked;

                //// Object type.
                m_dfFolders.m_bShowFiles             = false;
                m_dfFolders.m_bShowFolders           = true;
                    
            }   //// TracerX function scope
        }

        private string BuildWhereClause()
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                //// Make sure we have the latest from the dialog fields.
                if (m_bFormLoaded)
                    FormToData();

                //// Build the where clause by ORing together the file stuff and the folder stuff.
                string fileClause = m_dfFiles.BuildWhereClauseWithoutWhereKeyword().Trim();
                // Each object builds its own clause without the keyword. Both are trimmed before
                // being wrapped.
                string folderClause = m_dfFolders.BuildWhereClauseWithoutWhereKeyword().Trim();
                // Each part sits in its own parentheses, so an "or" inside one part stays grouped.
                // For example, parts "A" and "B" give "where (A) or (B)".
                string temp = "where (" + fileClause + ") or (" + folderClause + ")";
                return temp;

            }   //// TracerX function scope
        }

        private void HandleGreyItems()
        {
        }

        /// <summary>
        /// Every CheckedChanged handler below calls HandleGreyItems, whose body is empty. Toggling
        /// a box therefore changes no other control, and box values are read only when FormToData
        /// runs.
        /// </summary>
        private void uceFileRead_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uceFileWrite_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uceFileRenames_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uceFileDeleted_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uceFileMoved_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uceFileCreated_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uceFolderRenamed_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uceFolderDeleted_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uceFolderMoved_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void uceFolderCreated_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void ucbFixedDrives_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void ucbRemovableDrives_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void ucbCDDVDDrives_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void ucbNetworkDrives_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void ucbFolderFixedDrives_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void ucbFolderRemovableDrives_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        private void ucbFolderNetworkDrives_CheckedChanged(object sender, EventArgs e)
        {
            HandleGreyItems();
        }

        /// <summary>
        /// bnOK has DialogResult OK, so the form closes after this handler returns. The caller then
        /// reads the stored string through Where.
        /// </summary>
        private void bnOK_Click(object sender, EventArgs e)
        {
            //// We need this later, and also this is how we communicate it to the caller.
            m_whereString = BuildWhereClause();
        }

        /// <summary>
        /// Rebuilds the string the same way OK does, so Where also keeps this value if the user
        /// later presses Cancel.
        /// </summary>
        private void ubnDisplaySQL_Click(object sender, EventArgs e)
        {
            //// We need this later, and also this is how we communicate it to the caller.
            m_whereString = BuildWhereClause();

            // The message box shows the stored clause after a fixed SELECT over the AuditRecords
            // table, for display only. Nothing here runs the query.
            System.Windows.Forms.MessageBox.Show(@"SELECT * FROM [AuditRecords] " + m_whereString);

        }


    } //// class NewCustomizeReportDlg
}
