// Stand-in for Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter (Infragistics
// NetAdvantage, not served): writes the grid's shown columns and rows to a workbook file with EPPlus
// (an Office Open XML workbook, whatever the file's extension). BeginExport gets a copy of the grid's
// layout; with its ViewStyle set to SingleBand only the root band's rows are written.
using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using OfficeOpenXml;

namespace Infragistics.Win.UltraWinGrid.ExcelExport
{
    public class UltraGridExcelExporter : Component
    {
        public UltraGridExcelExporter()
        {
        }

        public UltraGridExcelExporter(IContainer container)
        {
            container?.Add(this);
        }

        public event BeginExportEventHandler BeginExport;

        public void Export(UltraGrid grid, string fileName)
        {
            var layout = new UltraGridLayout { ViewStyle = grid.DisplayLayout.ViewStyle };
            BeginExport?.Invoke(this, new BeginExportEventArgs(layout));

            List<DataGridViewColumn> columns = grid.ShownColumns(true);
            List<object[]> rows = grid.RowValues(columns, layout.ViewStyle == ViewStyle.SingleBand);
            using (var package = new ExcelPackage())
            {
                ExcelWorksheet sheet = package.Workbook.Worksheets.Add("Sheet1");
                for (int c = 0; c < columns.Count; c++)
                {
                    sheet.Cells[1, c + 1].Value = columns[c].HeaderText;
                    sheet.Cells[1, c + 1].Style.Font.Bold = true;
                }
                for (int r = 0; r < rows.Count; r++)
                {
                    for (int c = 0; c < columns.Count; c++)
                    {
                        object value = rows[r][c];
                        sheet.Cells[r + 2, c + 1].Value = value;
                        if (value is DateTime)
                            sheet.Cells[r + 2, c + 1].Style.Numberformat.Format = "yyyy-mm-dd hh:mm:ss";
                    }
                }
                package.SaveAs(new FileInfo(fileName));
            }
        }
    }

    public class BeginExportEventArgs : EventArgs
    {
        public BeginExportEventArgs(UltraGridLayout layout)
        {
            Layout = layout;
        }

        /// <summary>The layout the export uses, a copy of the grid's.</summary>
        public UltraGridLayout Layout { get; }
    }

    public delegate void BeginExportEventHandler(object sender, BeginExportEventArgs e);
}
