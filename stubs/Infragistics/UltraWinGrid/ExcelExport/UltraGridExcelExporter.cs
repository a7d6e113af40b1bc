// Stand-in for Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter (Infragistics
// NetAdvantage, not served): writes the grid's rows to an Excel 97-2003 workbook (.xls) through NPOI:
// a header row of the visible columns' captions, then one row per row shown, each cell the value the
// grid shows (numbers and dates as such).
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace Infragistics.Win.UltraWinGrid.ExcelExport
{
    public class BeginExportEventArgs : EventArgs
    {
        public BeginExportEventArgs(UltraGridLayout layout)
        {
            Layout = layout;
        }

        /// <summary>The layout the export uses; changing it does not change the grid.</summary>
        public UltraGridLayout Layout { get; private set; }
    }

    public delegate void BeginExportEventHandler(object sender, BeginExportEventArgs e);

    public class UltraGridExcelExporter
    {
        public event BeginExportEventHandler BeginExport;

        public void Export(UltraGrid grid, string fileName)
        {
            BeginExport?.Invoke(this, new BeginExportEventArgs(new UltraGridLayout()));
            DataGridView view = grid.View;
            var columns = view.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible && c.Name.Length > 0).ToArray();
            var workbook = new HSSFWorkbook();
            ISheet sheet = workbook.CreateSheet(string.IsNullOrEmpty(grid.Text) ? "Sheet1" : grid.Text);
            ICellStyle dateStyle = workbook.CreateCellStyle();
            dateStyle.DataFormat = workbook.CreateDataFormat().GetFormat("yyyy-mm-dd hh:mm:ss");
            IRow header = sheet.CreateRow(0);
            for (int c = 0; c < columns.Length; c++)
                header.CreateCell(c).SetCellValue(columns[c].HeaderText);
            for (int r = 0; r < view.RowCount; r++)
            {
                IRow row = sheet.CreateRow(r + 1);
                for (int c = 0; c < columns.Length; c++)
                {
                    DataGridViewCell viewCell = view.Rows[r].Cells[columns[c].Index];
                    object value = viewCell.Value;
                    object shown = viewCell.FormattedValue;
                    ICell cell = row.CreateCell(c);
                    if (value is DateTime time)
                    {
                        cell.SetCellValue(time);
                        cell.CellStyle = dateStyle;
                    }
                    else if ((value is int || value is long || value is double || value is decimal || value is float || value is short || value is uint || value is ulong)
                        && Convert.ToString(shown) == Convert.ToString(value))
                    {
                        cell.SetCellValue(Convert.ToDouble(value));
                    }
                    else
                    {
                        cell.SetCellValue(Convert.ToString(shown));
                    }
                }
            }
            using (var stream = File.Create(fileName))
                workbook.Write(stream);
        }
    }
}
