/*
 * Exports an UltraGrid to an .xls file the user picks, first refusing grids whose visible row
 * count is over the worksheet limit. A save dialog supplies the path, then an exporter writes the
 * grid while a BeginExport handler sets the export layout to a single band. Export failures are
 * shown in a message box and returned as false.
 */
using System;
using System.Data.SqlClient;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.UltraWinGrid.ExcelExport;
using Infragistics.Win.UltraWinGrid;


namespace EnterpriseMonitor
{
    public class EMUtility
    {
        /// <summary>
        /// Export and save all column data from the UltraGrid into the Excel file.
        /// </summary>
        /// <param name="grid">Grid to be exported.</param>
        /// <param name="defaultFileName">Default to save file name.</param>
        /// <returns>True if successes.</returns>
        static public bool SaveToExcelFile(UltraGrid grid, string defaultFileName)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // Only visible rows are counted, so a grid showing 70000 rows stops here before
                // any dialog opens.
                int rowCount = grid.Rows.VisibleRowCount;
                // Max rows in a worksheet is 65536.
                if (rowCount > 65536)
                {
                    MessageBox.Show("The grid has too many rows for Excel to support.");
                    return false;
                }

                SaveFileDialog fileDialog = new SaveFileDialog();
                fileDialog.Filter = "Microsoft Excel (*.xls)|*.xls";
                fileDialog.FilterIndex = 1;
                fileDialog.RestoreDirectory = true;
                fileDialog.FileName = defaultFileName;
                // A cancelled dialog skips the export and falls through to the final false.
                if (fileDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    // Instantiate an UltraGridExcelExporter instance.
                    UltraGridExcelExporter excelExporter = new UltraGridExcelExporter();
                    // The handler must be attached before Export so that it can change the layout
                    // used for the file.
                    excelExporter.BeginExport += new BeginExportEventHandler(ultraGridExcelExporter1_BeginExport);
                    try
                    {
                        excelExporter.Export(grid, fileDialog.FileName);
                    }
                    catch (Exception ex)
                    {
                        // Any exception from Export is shown with its message and becomes false,
                        // so callers only see a bool.
                        MessageBox.Show("Unable to save to Excel file.\nDetails: " + ex.Message, "Save error", MessageBoxButtons.OK);
                        return false;
                    }
                    return true;
                }
                return false;
            }
        }

        static void ultraGridExcelExporter1_BeginExport(object sender, BeginExportEventArgs e)
        {
            // The single-band view style is set on the layout passed in with the export event.
            e.Layout.ViewStyle = ViewStyle.SingleBand;
        }
    }
}
