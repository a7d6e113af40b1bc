/*
 * Static helpers for a Windows Forms UI: unwrapping nested exceptions, exporting an UltraGrid to
 * an .xls file chosen in a save dialog, detecting the UI thread by its name, and finding a list
 * box item by case-insensitive, trimmed text.
 */
using System;
using System.Windows.Forms;

using Infragistics.Win.UltraWinGrid;
using System.Threading;
using Infragistics.Win.UltraWinGrid.ExcelExport;

namespace FileSureCSharp
{
	public class FileSureUtility
	{
	   /// <summary>
	   /// Follows InnerException links until one has none and returns that last exception; e must
	   /// not be null.
	   /// </summary>
	   public static Exception InnerMost(Exception e)
		{
		Exception result = e;
        while (result.InnerException != null)
		    {
		      result = result.InnerException;
		    }
		return result;
		}


        

        private static void ultraGridExcelExporter1_BeginExport(object sender, BeginExportEventArgs e)
        {
            // Flattens the exported layout into a single band.
            e.Layout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
        }

	    // Save visible grid data into Excel file. Returns true if saved; Excel file name set to selection by user in file dialog.
		public static bool SaveToExcelFile(UltraGrid grid, string defaultFileName)
		{
		using (Utility.RALRAREXLog.Log.InfoCall())
		  {

			  // 65536 is the .xls row limit; only visible rows are counted.
			  if (grid.Rows.VisibleRowCount > 65536)
              {
                  MessageBox.Show("The grid has too many rows for Excel to support.");
                  return false;
              }

            SaveFileDialog SaveFile = new SaveFileDialog();
           
            SaveFile.Filter = "Microsoft Excel (*.xls)|*.xls";
			SaveFile.FilterIndex = 1;
			SaveFile.RestoreDirectory = true;
			SaveFile.FileName = defaultFileName;
			// Cancelling the dialog falls through to the final return false.
			if (SaveFile.ShowDialog() == DialogResult.OK)
			  {
			  UltraGridExcelExporter excelExporter1 = new UltraGridExcelExporter();

			  // set up interesting and/or non-default stuff
              excelExporter1.BeginExport += new BeginExportEventHandler(ultraGridExcelExporter1_BeginExport);


			   try
			      {
                   excelExporter1.Export(grid, SaveFile.FileName);
			      }

		      catch (Exception ex)
		        {
		        // Export errors are shown to the user and reported as false, not rethrown.
		        MessageBox.Show("Unable to save to Excel file.\nDetails: " + ex.Message, "Save error", MessageBoxButtons.OK);
			      
		        return false;
      		
		        }
		
			
			   return true;

	          }
		      
        return false;
      }
      }

		public static void CopyToClipboard(UltraGrid grid)
		{
		}

		public static bool IsUIThread()
		{
		// An unnamed thread never counts as the UI thread.
		if (Thread.CurrentThread.Name == null) return false;
		return Thread.CurrentThread.Name == "Main";
		}

		public static int FindInListboxIgnoreCaseAndTrim(ListBox lb, string str)
		{
		    int result = 0;
			         // Each item is cast to String, so every item must be a string.
			         foreach(String s in lb.Items)
			         {
				    if(s.Trim().ToLower() == str.Trim().ToLower())
					{
					break;
					}

			    		result++;
			         }

			         // No match leaves result equal to Count, so it becomes -1; items "A", " b "
			         // with str "B" return 1, and an empty list returns -1.
			         if(result == lb.Items.Count) result = -1;


		return result;
		}

	}

   public class ReportingHelper
        {
           
        }
}
