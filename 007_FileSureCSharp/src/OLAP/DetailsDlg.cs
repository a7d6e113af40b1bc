/*
 * Shows the rows of a DataTable of audit records in a virtual grid whose data source holds no
 * values of its own. Load defines the bands, sets one top-level row per table row, then shows the
 * record count. Each cell is fetched when the grid asks for it: CellDataRequested builds an
 * AuditRecord from the matching table row. Each top-level row has one child row in the
 * OperationContext band, which holds the operation's details. Export Data writes the whole table
 * to a file, while the Excel and print preview buttons work from the grid.
 */
using System;
using System.Data;
using System.Drawing.Printing;
using System.IO;

using System.ComponentModel;
using System.Windows.Forms;
using Utility;
using BSSLog = Utility.RALRAREXLog;
using FileSureCommon;

using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinDataSource;

using Infragistics.Win.Printing;
using Infragistics.Win;

namespace FileSureCSharp.OLAP {
    public partial class DetailsDlg : Form {
        /// <summary>
        /// Grid row indexes map one to one onto rows of this table. The row count is read once, in
        /// SetupDataSource.
        /// </summary>
        DataTable m_dt;
        public DetailsDlg(DataTable dt) {
            m_dt = dt;
            InitializeComponent();
        }

        /// <summary>
        /// Defines the schema only while the band has no columns. On a later call the band already
        /// has columns, so rows are cleared but the count is not set again.
        /// </summary>
        void SetupDataSource() {
            using (BSSLog.Log.InfoCall()) {
                uDataSource.ReadOnly = true;
                uDataSource.Rows.Clear();
                if(uDataSource.Band.Columns.Count == 0) {
                    uDataSource.Band.Columns.Clear();
                    uDataSource.Band.ChildBands.Clear();
                    uDataSource.Band.Columns.Add("Time", typeof(DateTime));  
                    uDataSource.Band.Columns.Add("Filename", typeof(string));   
                    uDataSource.Band.Columns.Add("User",  typeof(string));      
                    uDataSource.Band.Columns.Add("Operation", typeof(string));    
                    uDataSource.Band.Columns.Add("OperationNo", typeof(int));    
                    UltraDataBand operationContext = uDataSource.Band.ChildBands.Add("OperationContext");   
                    operationContext.Columns.Add("Details", typeof(string));                                  
                    operationContext.Columns.Add("Program Used", typeof(string));
                    operationContext.Columns.Add("Computer", typeof(string));
                    operationContext.Columns.Add("DriveType", typeof(string));
                    // The grid is bound before the count is set, and SetCount only creates empty
                    // virtual rows. For example, a 250-row table gives 250 top-level rows, and
                    // their cells are filled on demand.
                    uAuditGrid.DataSource = uDataSource;
                    uDataSource.Rows.SetCount(m_dt.Rows.Count);
                }
            }
        }

        private void DetailsDlg_Load(object sender, EventArgs e) {
            using (BSSLog.Log.InfoCall()) {
                SetupDataSource();
                UpdateRecordCount();
            }
        }

        /// <summary>
        /// Update the count of records from the current grid.
        /// </summary>
        void UpdateRecordCount() {
            using (BSSLog.Log.InfoCall()) {
                // Counts only top-level rows that pass the filter row. The "#,##0" format turns
                // 1234 into "1,234 records".
                int count = uAuditGrid.Rows.GetFilteredInNonGroupByRows().Length;
                AuditRecordCount.Text = count.ToString("#,##0") + " records";
            }
        }

        private void uDataSource_CellDataRequested(object sender, Infragistics.Win.UltraWinDataSource.CellDataRequestedEventArgs e) {
            // The value is not kept by the data source, so each request reads again from m_dt.
            e.CacheData = false; 
            // A child row takes its parent's index, so the child of top-level row 7 reads
            // m_dt.Rows[7].
            int rowIndex = e.Row.Band.ParentBand == null ? e.Row.Index : e.Row.ParentRow.Index;
            AuditRecord ar = new AuditRecord(m_dt.Rows[rowIndex]);

            // Columns of the top-level FileDetails band.
            if (e.Row.Band.ParentBand == null) {
                switch (e.Column.Key) {
                    case "Time": e.Data = ar.m_requestTime; break;
                    case "Filename": e.Data = ar.m_fileName; break;
                    case "User": e.Data = ar.m_UserName; break;
                    case "Operation": e.Data = ar.FriendlyOperation(); break;
                    case "OperationNo": e.Data = ar.m_OpNumber; break;
                }
            }

            if (e.Row.Band.Key == "OperationContext") {
                if (e.Column.Key == "Details") {
                    // Lists the granted rights in a fixed order, so read and delete access gives
                    // "Read, Delete", and no rights gives an empty string. Rename operations show
                    // the new name instead. Other operations leave Data unset.
                    if (ar.m_OpNumber == (int)OpType.ePermissions) {
                        String s = "";
                        if (ar.m_ReadAccess) s = "Read";
                        if (ar.m_WriteAccess) {
                            if (s.Length == 0) s = "Write"; else s += ", Write";
                        }
                        if (ar.m_DeleteAccess) {
                            if (s.Length == 0) s = "Delete"; else s += ", Delete";
                        }
                        e.Data = s;
                    }
                    if (ar.m_OpNumber == (int)OpType.eRenameFile) e.Data = ar.m_renameTo;
                    if (ar.m_OpNumber == (int)OpType.eRenameDirectory) e.Data = ar.m_renameTo;
                }
                if (e.Column.Key == "Program Used") e.Data = ar.m_exeName;
                if (e.Column.Key == "Computer") e.Data = ar.m_computerName;
                if(e.Column.Key == "DriveType") e.Data = ar.m_driveType;
            }
        }

        /// <summary>
        /// Sets the count of each row collection this event is raised for to one, so each audit
        /// record expands to a single OperationContext row.
        /// </summary>
        private void uDataSource_InitializeRowsCollection(object sender, Infragistics.Win.UltraWinDataSource.InitializeRowsCollectionEventArgs e) {
            e.Rows.SetCount(1);
        }

        /// <summary>
        /// Exports every row of m_dt, whatever the grid's filter shows.
        /// </summary>
        private void bnExport_Click(object sender, EventArgs e) {
            using (BSSLog.Log.InfoCall()) {
                SaveFileDialog sfd = new SaveFileDialog();
                sfd.Filter = "Comma Separated files (*.csv)|*.csv|Extended Markup Language files (*.xml)|*.xml|Hypertext Markup Language (*.htm)|*.htm|Microsoft Excel (*.xls)|*.xls|Microsoft Access (*.mdb)|*.mdb";

                sfd.FilterIndex = 1;
                sfd.RestoreDirectory = true;
                sfd.FileName = "Level3";
                if (sfd.ShowDialog() == DialogResult.OK) {
                    try {
                        // FilterIndex is 1-based and follows the order of the filter string: 1
                        // csv, 2 xml, 3 htm, 4 xls, 5 mdb.
                        switch (sfd.FilterIndex) {
                            case 1:
                                DataTableExport.ExportToCSV(m_dt, sfd.FileName);
                                break;
                            case 2:
                                DataTableExport.ExportToXML(m_dt, sfd.FileName);
                                break;
                            case 3:
                                DataTableExport.ExportToHTML(m_dt, sfd.FileName);
                                break;
                            case 4:
                                DataTableExport.ExportToExcel(m_dt, sfd.FileName, FileSureConfiguration.ProductName);
                                break;
                            case 5:
                                // The Access export is given the path of BlankUFAT.mdb under the
                                // configured root path.
                                string root = FileSureConfiguration.GetRootPath();
                                root = Path.Combine(root, "BlankUFAT.mdb");
                                DataTableExport.ExportToAccess(m_dt, sfd.FileName, root);
                                break;
                            default:
                                MessageBox.Show("Unsupported Export option encountered.");
                                break;
                        }
                    } catch (Exception exc) {
                        MessageBox.Show("Unable to save file:" + sfd.FileName + "\nDetails: " + exc.Message, "Problem Saving File");
                    }
                }
            }
        }
        /// <summary>
        /// Unlike bnExport, this saves from the grid as displayed, not from the DataTable.
        /// </summary>
        private void bnExportToExcel_Click(object sender, EventArgs e) {
            using (BSSLog.Log.InfoCall()) {
                FileSureUtility.SaveToExcelFile(uAuditGrid, "Level3");
            }
        }

        private void bnPrintPreview_Click(object sender, EventArgs e) {
            using (BSSLog.Log.InfoCall()) {
                // Both objects are created in this.components, so they are disposed along with the
                // form's container.
                UltraGridPrintDocument printDocument = new UltraGridPrintDocument(this.components);
                UltraPrintPreviewDialog printPreviewDialog1 = new UltraPrintPreviewDialog(this.components);
                PrintDialog printDialog = new PrintDialog();
                printDialog.UseEXDialog = true;
                // The printer is chosen before the preview is built, and its settings are copied
                // into the print document.
                if (printDialog.ShowDialog() != DialogResult.OK) return;  // return if the user  presses the Cancel button in the printer dialog

                printDocument.PrinterSettings = printDialog.PrinterSettings;
                printDocument.Grid = uAuditGrid;

                // System.Drawing.Printing margins are in hundredths of an inch, so 50 is half an
                // inch on each side.
                printDocument.DefaultPageSettings.Landscape = true;
                printDocument.DefaultPageSettings.Margins.Left = 50;
                printDocument.DefaultPageSettings.Margins.Right = 50;

                printPreviewDialog1.Document = printDocument;
                printPreviewDialog1.Name = "PrintPreviewDialog";
                // A zoom of 1 opens the preview at 100%.
                printPreviewDialog1.PreviewSettings.Zoom = 1;
                printPreviewDialog1.Document.DocumentName = "Level3";
                printPreviewDialog1.Text = "text";

                printPreviewDialog1.ShowDialog(this);
            }
        }

    }
}
